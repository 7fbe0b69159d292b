Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Ingeniería: fórmulas de estructura evaluadas por FrmIng23 (MSScriptControl sustituto), el árbol
' de la estructura que FrmIng14 carga al abrirse (TreeGridView sustituto) y la consulta de ciclos
' de FrmIng09, contra la empresa demo del SQL Server sustituto.
Public Class IngenieriaTests

    Private Shared Function EvaluaFormula(formula As String, ParamArray valores As String()) As String
        ' Sin Show ni Dispose: el HandleDestroyed de la forma llama a Dispose y bajo Mono se repite sin fin.
        Dim frm As New FrmIng23
        Dim formulas As DataGridView = CType(Campo(frm, "DgvFormulas"), DataGridView)
        Dim variables As DataGridView = CType(Campo(frm, "dgvValores"), DataGridView)
        For i As Integer = 0 To valores.Length - 1 Step 2
            variables.Rows.Add(valores(i), valores(i + 1), "0")
        Next
        Dim fila As Integer = formulas.Rows.Add(formula, "0")
        formulas.CurrentCell = formulas.Rows(fila).Cells(0)
        Llama(frm, "Button1_Click", frm, EventArgs.Empty)
        Return CType(Campo(frm, "txtResult"), TextBox).Text
    End Function

    <Fact>
    Public Sub FormulaDeEstructuraSustituyeSusVariablesYSeEvalua()
        Assert.Equal("14", EvaluaFormula("[A]*[B]+2", "A", "3", "B", "4"))
    End Sub

    <Fact>
    Public Sub FormulaConRoundRedondeaALosDecimalesIndicados()
        Assert.Equal("0.67", EvaluaFormula("Round([A]/[B],2)", "A", "2", "B", "3").Replace(",", "."))
    End Sub

    <Fact>
    Public Sub AnalisisDeEstructuraLlenaElArbolAlAbrirse()
        AbreEmpresaDemo()
        ClsFuncionesTK.ConsultaParametros("DELETE FROM estruc_producto WHERE idprodu01 = @p0", 1)
        ClsFuncionesTK.ConsultaParametros("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('0', 'E-PT001', 'PT001-HIJOS', 1, 77, 'ENS', 0, 1, '1', 2, 'ENSAMBLE', 1)")
        ' Sin Dispose: el HandleDestroyed de la forma llama a Dispose y bajo Mono se repite sin fin.
        Dim frm As New FrmIng14
        frm.Gcodigo = "PT001"
        OdbConnection.GCampo1 = "1"
        OdbConnection.GCampo3 = "77"
        Llama(frm, "FrmIng14_Load", frm, EventArgs.Empty)
        Dim arbol As AdvancedDataGridView.TreeGridView = CType(Campo(frm, "TreeGridView1"), AdvancedDataGridView.TreeGridView)
        frm.Hide()
        Assert.Equal(1, arbol.Nodes.Count)
        Assert.Equal("PRODUCTO TERMINADO UNO", arbol.Nodes(0).Cells(1).Value)
        Assert.Equal("ENSAMBLE", arbol.Nodes(0).Cells(4).Value)
    End Sub

    <Fact>
    Public Sub ConsultaDeCiclosMuestraElCicloGuardadoConSuProducto()
        AbreEmpresaDemo()
        ClsFuncionesTK.ConsultaParametros("DELETE FROM moldes_maquina WHERE idprodu01 = @p0", 2)
        ClsFuncionesTK.ConsultaParametros("INSERT INTO moldes_maquina VALUES (@p0, 0, 'MAQ-9', 1, 12.5, 288, 0, 1, 0, 1)", 2)
        Using frm As New FrmIng09
            Dim filas As DataRow() = frm.CargaCiclos().Select("Maquina = 'MAQ-9'")
            Assert.Single(filas)
            Assert.Equal("MP001", filas(0)("Codigo").ToString.Trim)
            Assert.Equal(12.5D, CDec(filas(0)("Ciclo")))
        End Using
    End Sub
    <Fact>
    Public Sub CuponMuestraElCodigoDeBarrasDelFolio()
        ' FrmIng22 dibuja el código de barras del cupón (Barcode128 sustituto) en lblCol5.
        Dim frm As New FrmIng22
        Llama(frm, "convert_barcode", 1234567.0)
        Dim imagen As System.Drawing.Bitmap = CType(CType(Campo(frm, "lblCol5"), Label).Image, System.Drawing.Bitmap)
        Dim cambios As Integer = 0
        Dim y As Integer = imagen.Height \ 2
        For x As Integer = 1 To imagen.Width - 1
            If (imagen.GetPixel(x, y).R < 128) <> (imagen.GetPixel(x - 1, y).R < 128) Then cambios += 1
        Next
        ' Code 128 de 7 dígitos: inicio, datos, suma y fin dan decenas de barras.
        Assert.True(cambios >= 20, "barras: " & cambios)
    End Sub

    Private Shared Sub Escribe(frm As Form, control As String, texto As String)
        CType(Campo(frm, control), Control).Text = texto
    End Sub

    ' Catálogos (Nuevo → datos → Guardar) por los manejadores de cada forma. Sin Dispose: el
    ' HandleDestroyed de las formas llama a Dispose y bajo Mono se repite sin fin.
    <Fact>
    Public Sub CentroDeTrabajoNuevoSeGuardaEnMaquinas()
        AbreEmpresaDemo()
        Sql("DELETE FROM maquinas WHERE clave = @p0", "MAQ-T1")
        Dim frm As New FrmIng02
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            frm.Show()
            Llama(frm, "ToolStripButton4_Click", frm, EventArgs.Empty)
            Escribe(frm, "TxtClave", "MAQ-T1")
            Escribe(frm, "TxtNombre", "INYECTORA PRUEBA")
            Llama(frm, "ToolStripButton6_Click", frm, EventArgs.Empty)
        End Using
        frm.Hide()
        Dim dt As DataTable = Sql("SELECT nombre, estado FROM maquinas WHERE clave = @p0", "MAQ-T1")
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Assert.Equal("INYECTORA PRUEBA", dt.Rows(0)("nombre").ToString.Trim)
        Assert.Equal(0, CInt(dt.Rows(0)("estado")))
    End Sub

    <Fact>
    Public Sub ProcesoNuevoGuardaEficienciaYMermaConvertidas()
        AbreEmpresaDemo()
        Sql("DELETE FROM procesos WHERE clave = @p0", "PRT")
        Dim frm As New FrmIng11
        Llama(frm, "FrmProceso_Load", frm, EventArgs.Empty)
        Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
        Escribe(frm, "txtClave", "PRT")
        Escribe(frm, "txtDescrip", "PROCESO PRUEBA")
        Escribe(frm, "txtValInef", "85")
        Escribe(frm, "txtmerma", "5")
        Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
        frm.Hide()
        Dim dt As DataTable = Sql("SELECT nombre, v_inef, merma FROM procesos WHERE clave = @p0", "PRT")
        Assert.Equal("PROCESO PRUEBA", dt.Rows(0)("nombre").ToString.Trim)
        Assert.Equal(3060D, CDec(dt.Rows(0)("v_inef")))
        Assert.Equal(0.05D, CDec(dt.Rows(0)("merma")))
    End Sub

    <Fact>
    Public Sub OperacionNuevaSeGuardaEnMoldesConSuProceso()
        AbreEmpresaDemo()
        Sql("DELETE FROM moldes WHERE cve_molde = @p0", "OPT1")
        ' Lo que la forma lee al abrirse: la opción 44 (operación integradora), estados, propiedades y un proceso.
        If Sql("SELECT ident FROM tblconfiguraciontk WHERE ident = 44 AND ctipodoc = 102").Rows.Count = 0 Then Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (44, 0, 'Operación integradora', 0, 102)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 30").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, '1', 'ACTIVO', 30)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 91").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, 'PROPIO', 'PROPIO', 91)")
        If Sql("SELECT clave FROM procesos").Rows.Count = 0 Then Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('INY', 'INYECCION', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Dim frm As New FrmIng03
        Dim proceso As Object = Nothing
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            Llama(frm, "FrmMoldes_Load", frm, EventArgs.Empty)
            Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
            Escribe(frm, "txtClave", "OPT1")
            Escribe(frm, "TxbNombre", "OPERACION PRUEBA")
            Escribe(frm, "TxbCavidad", "4")
            Escribe(frm, "mskTxtCod", "OPTOPT12345")
            proceso = CType(Campo(frm, "CmbProceso"), ComboBox).SelectedValue
            Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
        End Using
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        frm.Hide()
        Dim dt As DataTable = Sql("SELECT nombre, n_cav, codigo_m, proceso FROM moldes WHERE cve_molde = @p0", "OPT1")
        Assert.Equal("OPERACION PRUEBA", dt.Rows(0)("nombre").ToString.Trim)
        Assert.Equal(4, CInt(dt.Rows(0)("n_cav")))
        Assert.Equal("OPT-OPT-123-45", dt.Rows(0)("codigo_m").ToString.Trim)
        Assert.Equal(proceso.ToString.Trim, dt.Rows(0)("proceso").ToString.Trim)
    End Sub

    <Fact>
    Public Sub GrupoAsignaLosCentrosMarcadosAlTurnoYProceso()
        AbreEmpresaDemo()
        Sql("DELETE FROM maquinas WHERE clave = @p0", "MAQ-G1")
        Sql("DELETE FROM grupos WHERE maquina = @p0", "MAQ-G1")
        Sql("INSERT INTO maquinas (clave, nombre, consumo_kw, precio_kw, linea, estado) VALUES (@p0, 'PRENSA GRUPO', 0, 0, 0, 0)", "MAQ-G1")
        If Sql("SELECT idturno FROM tblturnos").Rows.Count = 0 Then Sql("INSERT INTO tblturnos (Nombregrup) VALUES (@p0)", "TURNO PRUEBA")
        Dim avisos As New List(Of String)
        Dim frm As New FrmIng04
        Llama(frm, "FrmGrupos_Load", frm, EventArgs.Empty)
        Llama(frm, "ToolStripButton4_Click", frm, EventArgs.Empty)
        Dim maquinas As DataGridView = CType(Campo(frm, "dgvMaquinas"), DataGridView)
        Dim fila As DataGridViewRow = maquinas.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("clave").Value.ToString.Trim = "MAQ-G1")
        fila.Cells("seleccionar").Value = True
        Dim turno As Object = CType(Campo(frm, "CmbGrupo"), ComboBox).SelectedValue
        Dim proceso As Object = CType(Campo(frm, "CmbProceso"), ComboBox).SelectedValue
        Using CierraAvisos(avisos)
            Llama(frm, "ToolStripButton6_Click", frm, EventArgs.Empty)
        End Using
        frm.Hide()
        Assert.Equal("1 registro(s) asignados", avisos(0))
        Dim dt As DataTable = Sql("SELECT idturno, proceso FROM grupos WHERE maquina = @p0", "MAQ-G1")
        Assert.Equal(CInt(turno), CInt(dt.Rows(0)("idturno")))
        Assert.Equal(proceso.ToString.Trim, dt.Rows(0)("proceso").ToString.Trim)
    End Sub

End Class
