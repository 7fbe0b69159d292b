' Drives the engineering forms end to end against the demo company. Each test seeds rows with Sql
' or ClsFuncionesTK.ConsultaParametros, then opens a form directly, through EnLaOpcion with a menu
' code or by type name. It calls handlers by name through Llama, reads controls by field name
' through Campo, and then checks both the form state and the tables. Most seeded keys fall in
' 9600-9699, so SiembraProducto, BorraSiembra and the Borra helpers of each test can remove them.
' Modal messages are answered by timers that record their text in an avisos list, and reports are
' checked by opening the newest Libro*.xlsx with ClosedXML.
Imports System.Reflection
Imports Xunit
Imports COMERCIAL

' Ingeniería: fórmulas de estructura evaluadas por FrmIng23 (MSScriptControl sustituto), el árbol
' de la estructura que FrmIng14 carga al abrirse (TreeGridView sustituto) y la consulta de ciclos
' de FrmIng09, contra la empresa demo del SQL Server sustituto.
Public Class IngenieriaTests

    ''' <summary>
    ''' Evaluates one formula on a bare FrmIng23 without menus or database. valores arrives as
    ''' name/value pairs, each pair becoming a dgvValores row, and the formula becomes a DgvFormulas
    ''' row. The text left in txtResult after Button1_Click is returned, for example ("[A]*[B]+2",
    ''' "A", "3", "B", "4") substitutes 3 and 4 and yields "14".
    ''' </summary>
    Private Shared Function EvaluaFormula(formula As String, ParamArray valores As String()) As String
        ' Sin Show ni Dispose: el HandleDestroyed de la forma llama a Dispose y bajo Mono se repite sin fin.
        Dim frm As New FrmIng23
        Dim formulas As DataGridView = CType(Campo(frm, "DgvFormulas"), DataGridView)
        Dim variables As DataGridView = CType(Campo(frm, "dgvValores"), DataGridView)
        ' Steps by two, so valores must hold an even count; an odd count makes valores(i + 1) fall
        ' outside the array on the last pair. The third cell of each row is always "0".
        For i As Integer = 0 To valores.Length - 1 Step 2
            variables.Rows.Add(valores(i), valores(i + 1), "0")
        Next
        ' Rows.Add returns the index of the new row, which is used to make that formula's first
        ' cell current before Evaluar runs.
        Dim fila As Integer = formulas.Rows.Add(formula, "0")
        formulas.CurrentCell = formulas.Rows(fila).Cells(0)
        ' Button1_Click receives the form as sender; the outcome is read afterwards from
        ' txtResult, not from the grid.
        Llama(frm, "Button1_Click", frm, EventArgs.Empty)
        Return CType(Campo(frm, "txtResult"), TextBox).Text
    End Function

    <Fact>
    Public Sub FormulaDeEstructuraSustituyeSusVariablesYSeEvalua()
        Assert.Equal("14", EvaluaFormula("[A]*[B]+2", "A", "3", "B", "4"))
    End Sub

    <Fact>
    Public Sub FormulaConRoundRedondeaALosDecimalesIndicados()
        ' 2 / 3 is 0.666…, rounded to two decimals it is 0.67; replacing the comma keeps the check
        ' valid under a culture that writes the decimal separator as a comma.
        Assert.Equal("0.67", EvaluaFormula("Round([A]/[B],2)", "A", "2", "B", "3").Replace(",", "."))
    End Sub

    ' Como el usuario: Ingeniería > Catálogo de Fórmulas; dos valores, una fórmula armada con los botones
    ' (y las variables tecleadas), F4 desde la celda en edición para la segunda, Evaluar y Guardar.
    <Fact>
    Public Sub FormulaArmadaConLosBotonesSeEvaluaYSeGuarda()
        ' Removes any F9650 left by an earlier run before the form opens, so the save below
        ' creates the only collection with that name.
        AbreEmpresaDemo()
        BorraFormula("F9650")
        Dim avisos As New List(Of String)
        Dim resultado As String = Nothing
        EnLaOpcion(Of FrmIng23)("M50033", avisos, Sub(frm)
            ' Checks that the formula buttons, the comma and the parenthesis are visible and
            ' uncovered inside their panel before any of them is pressed.
            AssertVisibles(frm.Panel3, frm.btnSum, frm.btnMulti, frm.btnComa, frm.btnParenDer, frm.btnRound1, frm.btnRaiz)
            frm.TxtCodigo.Text = "F9650"
            frm.dgvValores.Rows(0).SetValues("A", "1.5", "0")
            ' F1 in the values grid is pressed so that row 1 exists for the second variable
            ' written on the next line.
            Llama(frm, "dgvValores_KeyDown", frm.dgvValores, New KeyEventArgs(Keys.F1))
            frm.dgvValores.Rows(1).SetValues("B", "2.2", "0")
            Dim formula As DataGridViewCell = frm.DgvFormulas.Rows(0).Cells(0)
            frm.DgvFormulas.CurrentCell = formula
            ' Every formula button goes through btnSum_Click with the pressed button as sender, so
            ' the handler picks what to append from the sender.
            Dim boton As Action(Of Button) = Sub(b) Llama(frm, "btnSum_Click", b, EventArgs.Empty)
            ' Buttons and typed variables alternate on the current formula cell: round, [A],
            ' multiply, [B], comma, 1 and closing parenthesis add up to Round([A]*[B],1), which
            ' with A = 1.5 and B = 2.2 evaluates to 3.3.
            boton(frm.btnRound1) : formula.Value &= "[A]" : boton(frm.btnMulti) : formula.Value &= "[B]"
            boton(frm.btnComa) : formula.Value &= "1" : boton(frm.btnParenDer)
            Llama(frm, "Button1_Click", frm, EventArgs.Empty)
            ' Captured inside the lambda because the form is only reachable while EnLaOpcion is
            ' running it.
            resultado = frm.txtResult.Text
            ' F4 tecleado en la celda que se edita agrega el renglón de la segunda fórmula.
            frm.DgvFormulas.BeginEdit(False)
            ' BeginEdit comes first so EditingControl exists to receive the key; EndEdit
            ' afterwards commits the cell before the current cell moves to the new row 1.
            Llama(frm.DgvFormulas.EditingControl, "OnKeyDown", New KeyEventArgs(Keys.F4))
            frm.DgvFormulas.EndEdit()
            frm.DgvFormulas.CurrentCell = frm.DgvFormulas.Rows(1).Cells(0)
            ' The second formula becomes Sqr([B]) from the root button, the typed [B] and the
            ' closing parenthesis.
            boton(frm.btnRaiz) : frm.DgvFormulas.Rows(1).Cells(0).Value &= "[B]" : boton(frm.btnParenDer)
            ' Guardar stores the values and both formulas under the name typed in TxtCodigo; its
            ' confirmation text is what ends up in avisos.
            Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
        End Sub)
        ' Reads the saved formulas through the name table, ordered by idformula so they come back
        ' in the order they were written, and trimmed for the comparison; this must happen before
        ' the cleanup on the next line deletes them.
        Dim formulas As String() = Sql("SELECT F.formula FROM tblformulas F INNER JOIN tblnombreformula N ON N.idnomform = F.idnomform WHERE N.nombre = @p0 ORDER BY F.idformula", "F9650").Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim).ToArray
        BorraFormula("F9650")
        ' Exactly one message, the success text, is expected; any error shown by the form would
        ' make this array longer.
        Assert.Equal({"La transacción se realizó de forma correcta"}, avisos.ToArray)
        Assert.Equal("3.3", resultado.Replace(",", "."))
        Assert.Equal({"Round([A]*[B],1)", "Sqr([B])"}, formulas)
    End Sub

    ' Con una colección cargada (su nombre tecleado), otro nombre y Guardar la guardan como nueva con sus
    ' valores y fórmulas; la cargada queda igual. El nombre lleva una comilla (pulgadas).
    <Fact>
    Public Sub ColeccionCargadaConOtroNombreSeGuardaComoNueva()
        AbreEmpresaDemo()
        ' The trailing apostrophe puts a quote inside the name; BorraFormula and the guardada
        ' query pass it as a parameter, so the checks are not affected by it.
        Dim nueva As String = "F9652 TUBO 1/2'"
        BorraFormula("F9651") : BorraFormula(nueva)
        ' Seeds collection F9651 directly: a name row, then one value A = 1.5 and one formula
        ' [A]*2 under the idnomform generated for that name.
        Sql("INSERT INTO tblnombreformula (nombre) VALUES ('F9651')")
        Dim id As String = Sql("SELECT idnomform FROM tblnombreformula WHERE nombre = 'F9651'").Rows(0)(0).ToString
        Sql("INSERT INTO tblvalorformula (idnomform, nombre, valor) VALUES (@p0, 'A', 1.5)", id)
        Sql("INSERT INTO tblformulas (idnomform, formula) VALUES (@p0, '[A]*2')", id)
        Dim avisos As New List(Of String)
        EnLaOpcion(Of FrmIng23)("M50033", avisos, Sub(frm)
            frm.TxtCodigo.Text = "F9651"
            ' LostFocus on the code box is what loads the stored collection into the form; the
            ' name is changed afterwards, so Guardar has to store the loaded values and formulas
            ' again under the new name.
            Llama(frm, "TxtCodigo_LostFocus", frm.TxtCodigo, EventArgs.Empty)
            frm.TxtCodigo.Text = nueva
            Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
        End Sub)
        ' Joins name, values and formulas, pairing every value with every formula; with one of
        ' each the result is a single line such as "A 1.5 [A]*2", the value formatted with one
        ' decimal in the invariant culture.
        Dim guardada = Function(nombre As String) Sql("SELECT V.nombre, V.valor, F.formula FROM tblnombreformula N INNER JOIN tblvalorformula V ON V.idnomform = N.idnomform INNER JOIN tblformulas F ON F.idnomform = N.idnomform WHERE N.nombre = @p0", nombre).
            Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim & " " & CDec(r(1)).ToString("0.0", Globalization.CultureInfo.InvariantCulture) & " " & r(2).ToString.Trim).ToArray
        ' Both collections are read before the cleanup; the loaded one must be unchanged and the
        ' copy identical to it.
        Dim cargada As String() = guardada("F9651"), copia As String() = guardada(nueva)
        BorraFormula("F9651") : BorraFormula(nueva)
        Assert.Equal({"La transacción se realizó de forma correcta"}, avisos.ToArray)
        Assert.Equal({"A 1.5 [A]*2"}, cargada)
        Assert.Equal({"A 1.5 [A]*2"}, copia)
    End Sub

    ''' <summary>
    ''' Formulas and values are deleted first because they are found through the name row; deleting
    ''' the tblnombreformula row first would leave the subquery with nothing to match and strand
    ''' them.
    ''' </summary>
    Private Shared Sub BorraFormula(nombre As String)
        For Each tabla As String In {"tblformulas", "tblvalorformula"}
            Sql("DELETE FROM " & tabla & " WHERE idnomform IN (SELECT idnomform FROM tblnombreformula WHERE nombre = @p0)", nombre)
        Next
        Sql("DELETE FROM tblnombreformula WHERE nombre = @p0", nombre)
    End Sub

    <Fact>
    Public Sub AnalisisDeEstructuraLlenaElArbolAlAbrirse()
        AbreEmpresaDemo()
        ' Replaces any structure of demo product 1 with a single root row whose id_molde is 77 and
        ' whose proceso is ENSAMBLE.
        ClsFuncionesTK.ConsultaParametros("DELETE FROM estruc_producto WHERE idprodu01 = @p0", 1)
        ClsFuncionesTK.ConsultaParametros("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('0', 'E-PT001', 'PT001-HIJOS', 1, 77, 'ENS', 0, 1, '1', 2, 'ENSAMBLE', 1)")
        ' Sin Dispose: el HandleDestroyed de la forma llama a Dispose y bajo Mono se repite sin fin.
        Dim frm As New FrmIng14
        ' Product code, product id 1 and id_molde 77 are set before the Load handler runs,
        ' matching the row inserted above.
        frm.Gcodigo = "PT001"
        OdbConnection.GCampo1 = "1"
        OdbConnection.GCampo3 = "77"
        ' Only the Load handler runs; the tree is then read straight from the TreeGridView1 field.
        Llama(frm, "FrmIng14_Load", frm, EventArgs.Empty)
        Dim arbol As AdvancedDataGridView.TreeGridView = CType(Campo(frm, "TreeGridView1"), AdvancedDataGridView.TreeGridView)
        frm.Hide()
        Assert.Equal(1, arbol.Nodes.Count)
        ' The root description is not the producto text of the inserted row, while cell 4 shows
        ' the inserted proceso.
        Assert.Equal("PRODUCTO TERMINADO UNO", arbol.Nodes(0).Cells(1).Value)
        Assert.Equal("ENSAMBLE", arbol.Nodes(0).Cells(4).Value)
    End Sub

    <Fact>
    Public Sub ConsultaDeCiclosMuestraElCicloGuardadoConSuProducto()
        AbreEmpresaDemo()
        ' Clears the cycles of product 2 and inserts one positional row on machine MAQ-9 with
        ' cycle 12.5; the values follow the table's column order, so a change in that order breaks
        ' this insert.
        ClsFuncionesTK.ConsultaParametros("DELETE FROM moldes_maquina WHERE idprodu01 = @p0", 2)
        ClsFuncionesTK.ConsultaParametros("INSERT INTO moldes_maquina VALUES (@p0, 0, 'MAQ-9', 1, 12.5, 288, 0, 1, 0, 1)", 2)
        Using frm As New FrmIng09
            ' CargaCiclos is called without showing the form, and DataTable.Select keeps only the
            ' seeded machine; MP001 is the code expected for product 2.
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
        ' convert_barcode receives the folio as a Double and leaves its drawing as the Image of
        ' lblCol5.
        Llama(frm, "convert_barcode", 1234567.0)
        Dim imagen As System.Drawing.Bitmap = CType(CType(Campo(frm, "lblCol5"), Label).Image, System.Drawing.Bitmap)
        Dim cambios As Integer = 0
        ' Scans one row across the middle of the image and counts every switch between dark (red
        ' below 128) and light pixels; each bar edge is one switch, so a blank image or a single
        ' bar stays far below 20.
        Dim y As Integer = imagen.Height \ 2
        For x As Integer = 1 To imagen.Width - 1
            If (imagen.GetPixel(x, y).R < 128) <> (imagen.GetPixel(x - 1, y).R < 128) Then cambios += 1
        Next
        ' Code 128 de 7 dígitos: inicio, datos, suma y fin dan decenas de barras.
        Assert.True(cambios >= 20, "barras: " & cambios)
    End Sub

    ''' <summary>
    ''' Sets the Text of a control found by field name, for controls not reached as members of the
    ''' form.
    ''' </summary>
    Private Shared Sub Escribe(frm As Form, control As String, texto As String)
        CType(Campo(frm, control), Control).Text = texto
    End Sub

    ' Catálogos (Nuevo → datos → Guardar) por los manejadores de cada forma. Sin Dispose: el
    ' HandleDestroyed de las formas llama a Dispose y bajo Mono se repite sin fin.
    <Fact>
    Public Sub CentroDeTrabajoNuevoSeGuardaEnMaquinas()
        AbreEmpresaDemo()
        ' Deletes MAQ-T1 first so the new centre is an insert and not a clash with a row from an
        ' earlier run.
        Sql("DELETE FROM maquinas WHERE clave = @p0", "MAQ-T1")
        Dim frm As New FrmIng02
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            frm.Show()
            ' Nuevo, the two boxes and Agregar run in that order while CierraAvisos is active, so
            ' any message from the save is closed and recorded instead of blocking.
            Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
            Escribe(frm, "TxtClave", "MAQ-T1")
            Escribe(frm, "TxtNombre", "INYECTORA PRUEBA")
            Llama(frm, "tstAgregar_Click", frm, EventArgs.Empty)
        End Using
        frm.Hide()
        Dim dt As DataTable = Sql("SELECT nombre, estado FROM maquinas WHERE clave = @p0", "MAQ-T1")
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Assert.Equal("INYECTORA PRUEBA", dt.Rows(0)("nombre").ToString.Trim)
        ' A new centre is stored with estado 0.
        Assert.Equal(0, CInt(dt.Rows(0)("estado")))
    End Sub

    <Fact>
    Public Sub ProcesoNuevoGuardaEficienciaYMermaConvertidas()
        AbreEmpresaDemo()
        Sql("DELETE FROM procesos WHERE clave = @p0", "PRT")
        Dim frm As New FrmIng11
        ' The Load handler is called explicitly because this form is never shown.
        Llama(frm, "FrmIng11_Load", frm, EventArgs.Empty)
        Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
        Escribe(frm, "txtClave", "PRT")
        Escribe(frm, "txtDescrip", "PROCESO PRUEBA")
        ' The efficiency box is left empty on purpose for the first save attempt.
        Escribe(frm, "txtValInef", "")
        Escribe(frm, "txtmerma", "5")
        ' Sin % de eficiencia: el aviso de la forma, sin error ni alta.
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
        End Using
        ' The missing field is reported in LblInfo, not in a message box, and no procesos row is
        ' written.
        Assert.Equal("Faltan campos obligatorios", CType(Campo(frm, "LblInfo"), Label).Text)
        Assert.Empty(avisos)
        Assert.Equal(0, Sql("SELECT clave FROM procesos WHERE clave = @p0", "PRT").Rows.Count)
        Escribe(frm, "txtValInef", "85")
        Llama(frm, "TstEmbarque_Click", frm, EventArgs.Empty)
        frm.Hide()
        Dim dt As DataTable = Sql("SELECT nombre, v_inef, merma FROM procesos WHERE clave = @p0", "PRT")
        Assert.Equal("PROCESO PRUEBA", dt.Rows(0)("nombre").ToString.Trim)
        ' 85 entered as efficiency is stored as 3600 × 0.85 = 3060, and the waste 5 is stored
        ' divided by 100 as 0.05.
        Assert.Equal(3060D, CDec(dt.Rows(0)("v_inef")))
        Assert.Equal(0.05D, CDec(dt.Rows(0)("merma")))
    End Sub

    ' Lo que el usuario ve: ningún control visible que esté delante (antes en Controls) tapa al dado,
    ' y éste queda dentro de su contenedor.
    Private Shared Sub AssertVisibles(ParamArray controles As Control())
        ' For each control only siblings earlier in Parent.Controls are tested, since earlier
        ' entries are drawn on top in Windows Forms z-order; a sibling counts when it is visible
        ' and its Bounds intersect. The control's Bounds must also lie inside the parent's
        ' ClientRectangle, and the failure text names the covering controls.
        For Each c As Control In controles
            Dim delante As List(Of String) = c.Parent.Controls.Cast(Of Control).TakeWhile(Function(o) o IsNot c).
                Where(Function(o) o.Visible AndAlso o.Bounds.IntersectsWith(c.Bounds)).Select(Function(o) o.Name).ToList()
            Assert.True(delante.Count = 0 AndAlso c.Parent.ClientRectangle.Contains(c.Bounds), c.Name & " " & c.Bounds.ToString & " tapado por " & String.Join(", ", delante) & " o fuera de " & c.Parent.Name & " " & c.Parent.ClientRectangle.ToString)
        Next
    End Sub

    ' Como el usuario: Ingeniería > Operaciones; Nuevo, sus datos, 1.25 horas por cambio tecleadas y
    ' la última propiedad de la lista, Guardar.
    <Fact>
    Public Sub OperacionNuevaSeGuardaEnMoldesConSuProceso()
        AbreEmpresaDemo()
        Sql("DELETE FROM moldes WHERE cve_molde = @p0", "OPT1")
        ' Lo que la forma lee al abrirse: estados, propiedades y un proceso.
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 30").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, '1', 'ACTIVO', 30)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 91").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, 'PROPIO', 'PROPIO', 91)")
        If Sql("SELECT clave FROM procesos").Rows.Count = 0 Then Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('INY', 'INYECCION', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Dim proceso As Object = Nothing, propiedad As Object = Nothing
        Dim avisos As New List(Of String)
        ' Si algo falla antes de guardar, la forma pregunta si sale sin guardar: se le contesta que sí.
        Using Comun.ContestaSi(New List(Of String))
        EnLaOpcion(Of FrmIng03)("M50002", avisos, Sub(frm)
            ' CmbPropiedad and txtTiempo must be uncovered before they are filled.
            AssertVisibles(frm.CmbPropiedad, frm.txtTiempo)
            ' ToolStripButton1 starts a new record and ToolStripButton2 saves it.
            Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
            frm.txtClave.Text = "OPT1"
            frm.TxbNombre.Text = "OPERACION PRUEBA"
            frm.TxbCavidad.Text = "4"
            ' The 11 characters OPTOPT12345 go through the mask and are stored as OPT-OPT-123-45,
            ' grouped 3-3-3-2.
            frm.mskTxtCod.Text = "OPTOPT12345"
            ' 1.25 goes in through the KeyPress handler of txtTiempo rather than by setting Text,
            ' and comes back as tcambiom.
            Teclea(frm, "txtTiempo_KeyPress", frm.txtTiempo, "1.25")
            ' The last property is picked; process and property are captured so the stored values
            ' are compared with what the combos held, whatever ids the demo data uses.
            frm.CmbPropiedad.SelectedIndex = frm.CmbPropiedad.Items.Count - 1
            proceso = frm.CmbProceso.SelectedValue
            propiedad = frm.CmbPropiedad.SelectedValue
            Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
            ' Checked inside the lambda, so a failure shows the messages of the save itself.
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        End Sub)
        End Using
        Dim dt As DataTable = Sql("SELECT nombre, n_cav, codigo_m, proceso, tcambiom, propiedad FROM moldes WHERE cve_molde = @p0", "OPT1")
        Assert.Equal("OPERACION PRUEBA", dt.Rows(0)("nombre").ToString.Trim)
        Assert.Equal(4, CInt(dt.Rows(0)("n_cav")))
        Assert.Equal("OPT-OPT-123-45", dt.Rows(0)("codigo_m").ToString.Trim)
        Assert.Equal(proceso.ToString.Trim, dt.Rows(0)("proceso").ToString.Trim)
        Assert.Equal(1.25D, CDec(dt.Rows(0)("tcambiom")))
        Assert.Equal(CDec(propiedad), CDec(dt.Rows(0)("propiedad")))
    End Sub

    ' Como el usuario: Ingeniería > Grupos; tres centros marcados con un clic en su casilla (la última
    ' queda en edición cuando se pulsa Guardar), Guardar los asigna al turno y proceso elegidos y
    ' Eliminar quita el de en medio de la rejilla.
    <Fact>
    Public Sub GrupoAsignaLosCentrosMarcadosAlTurnoYProceso()
        AbreEmpresaDemo()
        ' Three fresh centres, each removed from maquinas and grupos and inserted again, so the
        ' grid holds exactly these three MAQ-G rows.
        Dim claves As String() = {"MAQ-G1", "MAQ-G2", "MAQ-G3"}
        For Each clave As String In claves
            Sql("DELETE FROM maquinas WHERE clave = @p0", clave)
            Sql("DELETE FROM grupos WHERE maquina = @p0", clave)
            Sql("INSERT INTO maquinas (clave, nombre, consumo_kw, precio_kw, linea, estado) VALUES (@p0, @p1, 0, 0, 0, 0)", clave, "PRENSA " & clave)
        Next
        ' A turn and a process are seeded only when their tables are empty, so the combos have a
        ' value to assign.
        If Sql("SELECT idturno FROM tblturnos").Rows.Count = 0 Then Sql("INSERT INTO tblturnos (Nombregrup) VALUES (@p0)", "TURNO PRUEBA")
        If Sql("SELECT clave FROM procesos").Rows.Count = 0 Then Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('INY', 'INYECCION', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Dim avisos As New List(Of String)
        Dim turno As Object = Nothing, proceso As Object = Nothing, quedan As String() = Nothing
        EnLaOpcion(Of FrmIng04)("M50006", avisos, Sub(frm)
            Dim maquinas As DataGridView = CType(Campo(frm, "dgvMaquinas"), DataGridView)
            For Each clave As String In claves
                ' Each centre's row is found by its clave cell; its seleccionar checkbox is made
                ' current and OnCellContentClick is raised on the grid, as a mouse click would,
                ' leaving the third one in edit when Guardar runs.
                Dim casilla As DataGridViewCell = maquinas.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("clave").Value.ToString.Trim = clave).Cells("seleccionar")
                maquinas.CurrentCell = casilla
                Llama(maquinas, "OnCellContentClick", New DataGridViewCellEventArgs(casilla.ColumnIndex, casilla.RowIndex))
            Next
            ' The chosen turn and process are captured before saving so the grupos rows can be
            ' compared with them.
            turno = CType(Campo(frm, "CmbGrupo"), ComboBox).SelectedValue
            proceso = CType(Campo(frm, "CmbProceso"), ComboBox).SelectedValue
            ' ToolStripButton6 is Guardar; its count message "3 registro(s) asignados" is the
            ' first entry of avisos.
            Llama(frm, "ToolStripButton6_Click", frm, EventArgs.Empty)
            Dim grupos As DataGridView = CType(Campo(frm, "DgvGrupo"), DataGridView)
            ' Column 3 of DgvGrupo holds the centre key; the middle centre MAQ-G2 is made current
            ' before ToolStripButton7 deletes it with its question answered yes.
            grupos.CurrentCell = grupos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(3).Value.ToString.Trim = "MAQ-G2").Cells(3)
            Using Comun.ContestaSi(avisos)
                Llama(frm, "ToolStripButton7_Click", frm, EventArgs.Empty)
            End Using
            ' Only MAQ-G keys are kept, so demo rows in the same grid do not change the expected
            ' array.
            quedan = grupos.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(3).Value.ToString.Trim).Where(Function(c) c.StartsWith("MAQ-G")).ToArray()
        End Sub)
        ' Read before the cleanup loop; two rows must remain, both with the captured turn and
        ' process.
        Dim dt As DataTable = Sql("SELECT idturno, proceso FROM grupos WHERE maquina IN ('MAQ-G1', 'MAQ-G2', 'MAQ-G3')")
        For Each clave As String In claves
            Sql("DELETE FROM grupos WHERE maquina = @p0", clave)
            Sql("DELETE FROM maquinas WHERE clave = @p0", clave)
        Next
        Assert.Equal("3 registro(s) asignados", avisos(0))
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal({"MAQ-G1", "MAQ-G3"}, quedan)
        Assert.All(dt.Rows.Cast(Of DataRow), Sub(r)
                                                 Assert.Equal(CInt(turno), CInt(r("idturno")))
                                                 Assert.Equal(proceso.ToString.Trim, r("proceso").ToString.Trim)
                                             End Sub)
    End Sub

    ' Producto del anfitrión (admProductos) con las claves 9600-9699 de estas pruebas.
    Private Shared Sub SiembraProducto(id As Integer, codigo As String, nombre As String, Optional unidad As Integer = 1)
        ' Deletes by CIDPRODUCTO before inserting, so reseeding the same id in another test or run
        ' does not collide; status, type and existence control are fixed at 1 and the base unit
        ' defaults to 1.
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO = @p0", id)
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CSTATUSPRODUCTO, CTIPOPRODUCTO, CIDUNIDADBASE, CCONTROLEXISTENCIA) VALUES (@p0, @p1, @p2, 1, 1, @p3, 1)", id, codigo, nombre, unidad)
    End Sub

    ' Borra lo sembrado por estas pruebas (claves 9600-9699).
    Private Shared Sub BorraSiembra()
        ' Clears the fixed keys seeded under 9600-9699 by range, plus the named operation, process
        ' and centre seeded by name.
        Sql("DELETE FROM estruc_producto WHERE idprodu01 BETWEEN 9600 AND 9699")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO BETWEEN 9600 AND 9699")
        Sql("DELETE FROM unidad_conversion WHERE cidprodu01 BETWEEN 9600 AND 9699")
        Sql("DELETE FROM moldes WHERE codigo_m = @p0", "OP9601")
        Sql("DELETE FROM procesos WHERE clave = @p0", "P96")
        Sql("DELETE FROM grupos WHERE maquina = @p0", "MAQ-9601")
        Sql("DELETE FROM maquinas WHERE clave = @p0", "MAQ-9601")
    End Sub

    ' Contesta "Sí" al aviso modal que pregunte; los demás los cierra y guarda su texto.
    Private Shared Function ContestaSi(avisos As List(Of String)) As Timer
        ' A 200 ms timer ticks only while a message loop runs, which includes the modal loop of a
        ' message box, so it can answer a dialog opened by the code under test.
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               ' ToList copies OpenForms because clicking or closing a dialog
                               ' removes it from the collection while it is being walked.
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Forms are recognised only by a type name containing
                                   ' MessageBox; every other open form is left alone.
                                   If Not f.GetType().Name.Contains("MessageBox") Then Continue For
                                   ' The ampersand marks a mnemonic in button text, so removing it
                                   ' lets "&Yes" and "&Sí" still match.
                                   Dim si = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes" OrElse b.Text.Replace("&", "") = "Sí")
                                   ' The text is recorded before the dialog is answered, for
                                   ' questions and plain messages alike.
                                   avisos.Add(TextoDelAviso(f))
                                   If si Is Nothing Then f.Close() Else si.PerformClick()
                               Next
                           End Sub
        ' Returned already started; callers wrap it in Using so disposing it ends the answering
        ' when the block ends.
        t.Start()
        Return t
    End Function

    ' Como el usuario: Ingeniería > Ciclos de producción; un ciclo en segundos en el centro MAQ-9601
    ' y uno en tiempo batch (horas y capacidad por lote) en MAQ-9602, del mismo producto y operación.
    <Fact>
    Public Sub CicloNuevoGuardaPiezasPorHoraDelProductoOperacionYCentro()
        AbreEmpresaDemo()
        SiembraProducto(9601, "PT9601", "PRODUCTO CICLO")
        Sql("DELETE FROM moldes WHERE codigo_m = @p0", "OP9601")
        ' Operation OP9601 has 2 cavities and process P96, whose v_inef of 3600 is the base of the
        ' pieces-per-hour checks below.
        Sql("INSERT INTO moldes (cve_molde, nombre, n_cav, codigo_m, estado, proceso) VALUES ('OP9601', 'OPERACION CICLO', 2, 'OP9601', 1, 'P96')")
        Dim molde As Integer = CInt(Sql("SELECT id_molde FROM moldes WHERE codigo_m = @p0", "OP9601").Rows(0)(0))
        Sql("DELETE FROM procesos WHERE clave = @p0", "P96")
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P96', 'PROCESO 96', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Sql("DELETE FROM estruc_producto WHERE idprodu01 = @p0", 9601)
        ' Links PT9601 to the operation through its generated id_molde, so the operation belongs
        ' to the product.
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, comp_mt, unidad, cantidad, proceso) VALUES ('0', 'PT9601', 'PRODUCTO CICLO', 9601, @p0, 'OPERACION CICLO', 1, '1', 1, 'P96')", molde)
        ' Both centres are assigned in grupos to process P96, the process of the operation, under
        ' turn 1.
        For Each centro As String In {"MAQ-9601", "MAQ-9602"}
            Sql("DELETE FROM maquinas WHERE clave = @p0", centro)
            Sql("INSERT INTO maquinas (clave, nombre, estado, consumo_kw, precio_kw, linea) VALUES (@p0, 'PRENSA CICLO', 0, 0, 0, 0)", centro)
            Sql("DELETE FROM grupos WHERE maquina = @p0", centro)
            Sql("INSERT INTO grupos (idturno, proceso, maquina) VALUES (1, 'P96', @p0)", centro)
        Next
        ' No cycles of product 9601 exist before the form saves, so the count of 2 below is only
        ' what this test wrote.
        Sql("DELETE FROM moldes_maquina WHERE idprodu01 = @p0", 9601)
        Dim avisos As New List(Of String)
        Dim mensajes As New List(Of String)
        EnLaOpcion(Of FrmIng05)("M50008", avisos, Sub(frm)
            AssertVisibles(frm.txtPxH, frm.txtPiezasFabricar)
            For Each centro As String In {"MAQ-9601", "MAQ-9602"}
                ' Each centre gets a fresh record: Nuevo, then product, operation and centre keys,
                ' each followed by its LostFocus handler, which is where each key is looked up.
                Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
                frm.txtCProducto.Text = "PT9601"
                Llama(frm, "txtCProducto_LostFocus", frm, EventArgs.Empty)
                frm.txtCMolde.Text = "OP9601"
                Llama(frm, "txtCMolde_LostFocus", frm, EventArgs.Empty)
                frm.txtCMaquina.Text = centro
                Llama(frm, "txtCMaquina_LostFocus", frm, EventArgs.Empty)
                ' MAQ-9601 takes a cycle in seconds; MAQ-9602 switches to fixed time, where
                ' txtCiclo holds the hours for the lot entered in txtPiezasFabricar.
                If centro = "MAQ-9601" Then
                    frm.txtCiclo.Text = "120"
                Else
                    ' Tiempo batch: un lote de 60 piezas y luego su duración, 2.5 horas.
                    frm.rdoTiempoFijo.Checked = True
                    frm.txtPiezasFabricar.Text = "60"
                    frm.txtCiclo.Text = "2.5"
                End If
                Llama(frm, "tstGuardar_Click", frm, EventArgs.Empty)
                ' The status label after each save is kept to explain a wrong row count.
                mensajes.Add(frm.lblMensajes.Text)
            Next
        End Sub)
        ' Ordered by cve_maq so row 0 is MAQ-9601 and row 1 is MAQ-9602.
        Dim dt As DataTable = Sql("SELECT cve_molde, cve_maq, nivel_maq, ciclo, p_hora, activa, lote FROM moldes_maquina WHERE idprodu01 = @p0 ORDER BY cve_maq", 9601)
        Sql("DELETE FROM moldes_maquina WHERE idprodu01 = @p0", 9601)
        ' MAQ-9602 is deleted here because BorraSiembra only removes MAQ-9601.
        Sql("DELETE FROM grupos WHERE maquina = @p0", "MAQ-9602")
        Sql("DELETE FROM maquinas WHERE clave = @p0", "MAQ-9602")
        Assert.True(dt.Rows.Count = 2, String.Join(" | ", mensajes) & " | " & String.Join(" | ", avisos))
        ' 3600 s de eficiencia / 120 s de ciclo * 2 cavidades = 60 piezas por hora; única máquina: nivel 1.
        Assert.Equal(molde, CInt(dt.Rows(0)("cve_molde")))
        Assert.Equal(60D, CDec(dt.Rows(0)("p_hora")))
        Assert.Equal(120D, CDec(dt.Rows(0)("ciclo")))
        Assert.Equal(1, CInt(dt.Rows(0)("nivel_maq")))
        ' Batch: 3600 * 60 piezas / (2.5 h * 3600) = 24 por hora, con su lote; el modo 2 queda como bit 1.
        Assert.Equal(24D, CDec(dt.Rows(1)("p_hora")))
        Assert.Equal(60D, CDec(dt.Rows(1)("lote")))
        Assert.True(CBool(dt.Rows(1)("activa")))
        BorraSiembra()
    End Sub

    ' El producto tiene una operación en estado 3; una clave tecleada que no es suya no se toma.
    <Fact>
    Public Sub CicloNoTomaUnaOperacionQueNoEsDelProducto()
        AbreEmpresaDemo()
        SiembraProducto(9603, "PT9603", "PRODUCTO CICLO TRES")
        Sql("DELETE FROM moldes WHERE codigo_m = @p0", "OP9603")
        ' The operation is in estado 3 and belongs to PT9603 through the structure row below; the
        ' key typed later, OP9699, is not attached to that product.
        Sql("INSERT INTO moldes (cve_molde, nombre, n_cav, codigo_m, estado, proceso) VALUES ('OP9603', 'OPERACION ESTADO TRES', 1, 'OP9603', 3, 'P96')")
        Dim molde As Integer = CInt(Sql("SELECT id_molde FROM moldes WHERE codigo_m = @p0", "OP9603").Rows(0)(0))
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, comp_mt, unidad, cantidad, proceso) VALUES ('0', 'PT9603', 'PRODUCTO CICLO TRES', 9603, @p0, 'OPERACION ESTADO TRES', 1, '1', 1, 'P96')", molde)
        Dim avisos As New List(Of String)
        Dim operacion As String = Nothing, mensaje As String = Nothing
        ' Al cerrar sin guardar, la forma pregunta si sale: se le contesta que sí.
        Using Comun.ContestaSi(New List(Of String))
        EnLaOpcion(Of FrmIng05)("M50008", avisos, Sub(frm)
            Llama(frm, "tstNuevo_Click", frm, EventArgs.Empty)
            frm.txtCProducto.Text = "PT9603"
            Llama(frm, "txtCProducto_LostFocus", frm, EventArgs.Empty)
            ' The unattached key must leave the operation name empty and set "Registro no
            ' encontrado" in the status label.
            frm.txtCMolde.Text = "OP9699"
            Llama(frm, "txtCMolde_LostFocus", frm, EventArgs.Empty)
            operacion = frm.txtNomMolde.Text
            mensaje = frm.lblMensajes.Text
        End Sub)
        End Using
        ' Deleted by id here since BorraSiembra removes operations only by the code OP9601.
        Sql("DELETE FROM moldes WHERE id_molde = @p0", molde)
        BorraSiembra()
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Assert.Equal("", operacion)
        Assert.Equal("Registro no encontrado", mensaje)
    End Sub

    <Fact>
    Public Sub FactorDeConversionSeGuardaConSusUnidadesYSeElimina()
        AbreEmpresaDemo()
        ' Two raw materials with base unit 1 whose structure rows use unit 2; both are listed in
        ' dgvProductos, and MP9602 must leave that list once its factor is saved.
        SiembraProducto(9602, "MP9602", "MATERIA FACTOR", 1)
        SiembraProducto(9606, "MP9606", "MATERIA FACTOR DOS", 1)
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9602, 9606)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, comp_mt, unidad, cantidad, proceso) VALUES ('PT9601', 'MP9602', 'MATERIA FACTOR', 9602, 0, 'MATERIA FACTOR', 3, '2', 1, 'P96'), ('PT9601', 'MP9606', 'MATERIA FACTOR DOS', 9606, 0, 'MATERIA FACTOR DOS', 3, '2', 1, 'P96')")
        Sql("DELETE FROM unidad_conversion WHERE cidprodu01 BETWEEN 9600 AND 9699")
        ' Conversions for 9600 and 9607 surround the one added for 9602, so the first deletion
        ' removes the middle row and the second tests the last row.
        Sql("INSERT INTO unidad_conversion (cidprodu01, codigop, nombrep, uenom, uanom, factconv, uidestruc, uidadmin) VALUES (9600, 'MP9600', 'MATERIA ANTES', 'KILOGRAMO', 'PIEZA', 1.25, 2, 1), (9607, 'MP9607', 'MATERIA DESPUES', 'KILOGRAMO', 'PIEZA', 0.75, 2, 1)")
        Dim avisos As New List(Of String)
        EnLaOpcion(Of FrmIng08)("M50010", avisos, Sub(frm)
            ' Cada título de unidad queda sobre su caja: la de estructura y la comercial (del anfitrión).
            Assert.True(Math.Abs(frm.Label2.Left - frm.txtUEstruc.Left) < Math.Abs(frm.Label2.Left - frm.txtUAdmin.Left), frm.Label2.Text)
            Assert.True(Math.Abs(frm.Label10.Left - frm.txtUAdmin.Left) < Math.Abs(frm.Label10.Left - frm.txtUEstruc.Left), frm.Label10.Text)
            Dim productos As DataGridView = CType(Campo(frm, "dgvProductos"), DataGridView)
            ' Making the MP9602 cell current is what selects the product for the new factor.
            productos.CurrentCell = productos.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("codigop").Value.ToString.Trim = "MP9602").Cells("codigop")
            Escribe(frm, "txtFacConv", "2.5")
            ' Agregar saves factor 2.5 with the structure unit KILOGRAMO and the host unit PIEZA.
            Llama(frm, "tstAgregar_Click", frm, EventArgs.Empty)
            ' La lista deja el producto guardado y conserva el otro.
            Dim codigos As String() = productos.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("codigop").Value.ToString.Trim).ToArray()
            Assert.DoesNotContain("MP9602", codigos)
            Assert.Contains("MP9606", codigos)
            ' Read while the form is still open, before the deletions below remove the row.
            Dim dt As DataTable = Sql("SELECT factconv, uenom, uanom, uidestruc, uidadmin FROM unidad_conversion WHERE cidprodu01 = @p0", 9602)
            Assert.True(avisos.Count = 0 AndAlso dt.Rows.Count = 1, String.Join(" | ", avisos))
            Assert.Equal(2.5D, CDec(dt.Rows(0)("factconv")))
            Assert.Equal("KILOGRAMO", dt.Rows(0)("uenom").ToString.Trim)
            Assert.Equal("PIEZA", dt.Rows(0)("uanom").ToString.Trim)
            ' Eliminar: la fila elegida del factor (la de en medio), con la confirmación contestada que sí;
            ' la rejilla queda con las otras dos y sus factores.
            Dim conversiones As DataGridView = CType(Campo(frm, "dgvConversiones"), DataGridView)
            conversiones.CurrentCell = conversiones.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("codigo").Value.ToString.Trim = "MP9602").Cells("codigo")
            Using Comun.ContestaSi(avisos)
                Llama(frm, "tstEliminar_Click", frm, EventArgs.Empty)
            End Using
            ' Factors are shown with format 0.##, so 1.25 and 0.75 keep their digits; rows not
            ' starting with MP96 are demo data and are ignored.
            Assert.Equal({"MP9600 1.25", "MP9607 0.75"}, conversiones.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("codigo").Value.ToString.Trim & " " & CDec(r.Cells("fac").Value).ToString("0.##")).Where(Function(c) c.StartsWith("MP96")).ToArray())
            ' Eliminar de la última fila (MP9607): sólo la pregunta, sin aviso de error; sale de la rejilla.
            avisos.Clear()
            ' The last row is chosen by index and checked to be MP9607 before it is deleted.
            conversiones.CurrentCell = conversiones.Rows(conversiones.Rows.Count - 1).Cells("codigo")
            Assert.Equal("MP9607", conversiones.CurrentRow.Cells("codigo").Value.ToString.Trim)
            Using Comun.ContestaSi(avisos)
                Llama(frm, "tstEliminar_Click", frm, EventArgs.Empty)
            End Using
            ' After clearing, only the confirmation question may be recorded.
            Assert.True(avisos.Count = 1, String.Join(" | ", avisos))
            Assert.Equal({"MP9600 1.25"}, conversiones.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("codigo").Value.ToString.Trim & " " & CDec(r.Cells("fac").Value).ToString("0.##")).Where(Function(c) c.StartsWith("MP96")).ToArray())
        End Sub)
        ' Checked after the form is gone: neither the saved 9602 nor the deleted 9607 may remain.
        Assert.True(Sql("SELECT ident FROM unidad_conversion WHERE cidprodu01 IN (9602, 9607)").Rows.Count = 0, String.Join(" | ", avisos))
        BorraSiembra()
    End Sub


    ' Producto terminado 9603 (estructura óptima, operación 9603) con un componente 9604 de costo estándar 5.
    Private Shared Sub SiembraEstructura()
        ' Seeds PT9603 with one optimal root row (code E9603, operation 9603, n_optimo 1) and
        ' MP9604 under it at 2 per piece, plus P96 with efficiency 3600 and no waste; MP9604 gets
        ' standard cost 5.
        SiembraProducto(9603, "PT9603", "PRODUCTO SIMULADO")
        SiembraProducto(9604, "MP9604", "MATERIA SIMULADA")
        Sql("UPDATE admProductos SET CCONTROLEXISTENCIA = 2, CMETODOCOSTEO = 0, CCOSTOESTANDAR = 5 WHERE CIDPRODUCTO = @p0", 9604)
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9603, 9604)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('0', 'E9603', 'PT9603', 9603, 9603, 'OPERACION', 0, 1, '1', 1, 'P96', 1)")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('E9603', 'MP9604', 'MATERIA SIMULADA', 9604, 9603, 'OPERACION', 0, 3, '1', 2, 'P96', 1)")
        Sql("DELETE FROM procesos WHERE clave = @p0", "P96")
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P96', 'PROCESO 96', 3600, 0, 0, 0, 0, 0, 0, 1)")
    End Sub

    ' FrmIng13 no se abre aquí: su diseñador pasa por la capa de protección (p. ej. BorderStyle de
    ' grdExplosion), así que Analizar/Excel no tienen prueba.

    ' Su Analizar pide a arregloMerma la merma de cada código; con un subensamble (SE9609) cuyo proceso no
    ' tiene merma (0), cada código queda con la merma del proceso del producto.
    <Fact>
    Public Sub MermaDeLaSimulacionConUnSubensamble()
        AbreEmpresaDemo()
        SiembraEstructura()
        SiembraProducto(9609, "SE9609", "SUBENSAMBLE SIMULADO")
        ' SE9609 enters E9603 at 0.5 per piece with comp_mt 2 and gets its own root row E9609, so
        ' it has a structure of its own.
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES " &
            "('E9603', 'SE9609', 'SUBENSAMBLE SIMULADO', 9609, 9603, 'OPERACION', 0, 2, '1', 0.5, 'P96', 1), ('0', 'E9609', 'SE9609', 9609, 9603, 'OPERACION', 0, 1, '1', 1, 'P96', 1)")
        Dim mermas As String() = {"MP9604", "SE9609"}
        ' arregloMerma rewrites the array in place, each code becoming code=waste with four
        ' decimals; P96 has waste 0, so both become 0.0000.
        Call New ClsFuncionesTK().arregloMerma("9603", mermas)
        Assert.Equal({"MP9604=0.0000", "SE9609=0.0000"}, mermas)
        BorraSiembra()
    End Sub

    ' Como el usuario: Ingeniería > Implosión lista de materiales; el producto con F3 y Excel. Sus dos
    ' componentes: MP9604 (2 por pieza, 12 en existencia) y MP9605 (1.5 por pieza, 6 en existencia).
    ' El producto tiene otras dos estructuras: molde 9607 (n_optimo 2) y molde 9608 (óptima, MP9606 3 por
    ' pieza). Se marcan las tres de abajo arriba (queda un solo SI), se aceptan la 9607 (no óptima), la 9603 y la 9608, y Gráfico la dibuja.
    <Fact>
    Public Sub ImplosionMuestraLoRequeridoYLaExistenciaDelComponente()
        AbreEmpresaDemo()
        SiembraEstructura()
        SiembraProducto(9605, "MP9605", "MATERIA SEGUNDA")
        ' MP9605 enters the same structure at 1.5 per piece.
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('E9603', 'MP9605', 'MATERIA SEGUNDA', 9605, 9603, 'OPERACION', 0, 3, '1', 1.5, 'P96', 1)")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9605, 9606)")
        ' Yesterday's movements put 12 units of MP9604 and 6 of MP9605 in warehouse 1, the stock
        ' that the implosion divides by what each piece needs.
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CAFECTAEXISTENCIA, CAFECTADOINVENTARIO, CFECHA) VALUES (9605, 9604, 1, 12, 1, 1, @p0), (9606, 9605, 1, 6, 1, 1, @p0)", Today.AddDays(-1))
        SiembraProducto(9606, "MP9606", "MATERIA TERCERA")
        ' Two more root rows for PT9603: operation 9607 not optimal (n_optimo 2) and operation
        ' 9608 optimal, with MP9606 at 3 per piece.
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('0', 'E9607', 'PT9603', 9603, 9607, 'OPERACION', 0, 1, '1', 1, 'P96', 2), " &
            "('0', 'E9608', 'PT9603', 9603, 9608, 'OPERACION', 0, 1, '1', 1, 'P96', 1), ('E9608', 'MP9606', 'MATERIA TERCERA', 9606, 9608, 'OPERACION', 0, 3, '1', 3, 'P96', 1)")
        Sql("DELETE FROM moldes WHERE id_molde IN (9603, 9607, 9608)")
        ' Operation rows for the three molde ids, so each structure in the grid has an operation
        ' code and name.
        Sql("INSERT INTO moldes (id_molde, cve_molde, nombre) VALUES (9603, 'OP9603', 'OPERACION 9603'), (9607, 'OP9607', 'OPERACION 9607'), (9608, 'OP9608', 'OPERACION 9608')")
        Dim avisos As New List(Of String)
        Dim grafico As New List(Of String)
        Dim filas As New List(Of String())
        Dim filas9608 As New List(Of String())
        Dim marcas As Integer
        Dim sinOptima As String = Nothing
        Dim unidades As String = Nothing
        ' Set one second back so the workbook written later is not missed when compared by write
        ' time.
        Dim inicio As Date = Now.AddSeconds(-1)
        EnLaOpcion(Of FrmIng24)("M50017", avisos, Sub(frm)
            ' EligeEnBusqueda answers the search opened by the F3 button with PT9603.
            Using EligeEnBusqueda("PT9603", avisos)
                Llama(frm, "cmdF3P_Click", frm, EventArgs.Empty)
            End Using
            ' Marking a row means making cell 1 current and calling the CellClick handler, as a
            ' user click does.
            Dim marca = Sub(fila As Integer)
                            frm.dgvEstructura.CurrentCell = frm.dgvEstructura.Rows(fila).Cells(1)
                            Llama(frm, "dgvEstructura_CellClick", frm, New DataGridViewCellEventArgs(1, fila))
                        End Sub
            ' Finds the grid row of a structure by the molde id held in cell 6.
            Dim renglon As Func(Of Integer, Integer) = Function(molde) frm.dgvEstructura.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells(6).Value) = molde).Index
            ' Rows are marked from the last to the first; marks are exclusive, so only one row
            ' holds SI in cell 9 afterwards.
            For i As Integer = frm.dgvEstructura.Rows.Count - 1 To 0 Step -1
                marca(i)
            Next
            marcas = frm.dgvEstructura.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells(9).Value) = "SI")
            ' Accepting the non-optimal structure 9607 must leave the no-optimal message in
            ' Mensajes.
            marca(renglon(9607))
            Llama(frm, "btnAceptarEstru_Click", frm, EventArgs.Empty)
            sinOptima = frm.Mensajes.Text
            ' Accepting 9603 explodes it into tgvListaMat; every cell of each row is captured as
            ' trimmed text.
            marca(renglon(9603))
            Llama(frm, "btnAceptarEstru_Click", frm, EventArgs.Empty)
            filas.AddRange(frm.tgvListaMat.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells.Cast(Of DataGridViewCell).Select(Function(c) Convert.ToString(c.Value).Trim).ToArray))
            unidades = frm.lblUnidades.Text
            ' tstExcel_Click writes the workbook read after the form closes.
            Llama(frm, "tstExcel_Click", frm, EventArgs.Empty)
            ' Accepting 9608 afterwards must replace the list with that structure; only code and
            ' required quantity are captured.
            marca(renglon(9608))
            Llama(frm, "btnAceptarEstru_Click", frm, EventArgs.Empty)
            filas9608.AddRange(frm.tgvListaMat.Rows.Cast(Of DataGridViewRow).Select(Function(r) {CStr(r.Cells(0).Value), CStr(r.Cells(4).Value)}))
            ' Gráfico abre el árbol (modal): se anota cada nodo con sus hijos y se sale.
            Using t As New Timer With {.Interval = 300}
                AddHandler t.Tick, Sub()
                                       Dim g As FrmIng14 = Application.OpenForms.OfType(Of FrmIng14)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                       If g Is Nothing Then Exit Sub
                                       t.Stop()
                                       For Each n As AdvancedDataGridView.TreeGridNode In g.TreeGridView1.Nodes
                                           grafico.Add(n.Cells(0).Value & ":" & String.Join(",", n.Nodes.Select(Function(h) CStr(h.Cells(0).Value)).OrderBy(Function(c) c)))
                                       Next
                                       Llama(g, "tstSalir_Click", g, EventArgs.Empty)
                                   End Sub
                t.Start()
                Llama(frm, "tstGrafico_Click_1", frm, EventArgs.Empty)
            End Using
        End Sub)
        Sql("DELETE FROM moldes WHERE id_molde IN (9603, 9607, 9608)")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9605, 9606)")
        BorraSiembra()
        ' The failure text includes the captured rows to show what the list held.
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos) & " || " & String.Join(" / ", filas.Select(Function(f) String.Join(";", f))))
        ' Marcadas de abajo arriba, solo la primera queda con SI (antes también la última).
        Assert.Equal(1, marcas)
        ' La 9607 no es óptima (antes el aviso de unidad sin factor de conversión).
        Assert.Equal("No existe una estructura optima para este producto...", sinOptima)
        ' Raíz PT9603 y sus componentes: MP9604 alcanza para 6, MP9605 para 4; se pueden fabricar 4.
        Assert.Equal("PT9603", filas(0)(0))
        ' List columns: 3 unit, 4 required per piece, 5 stock, 6 pieces that stock allows. MP9604
        ' gives 12 / 2 = 6 and MP9605 gives 6 / 1.5 = 4, so lblUnidades shows the smaller value,
        ' 4.
        Dim componente As String() = filas.First(Function(f) f(0) = "MP9604")
        ' Sin factor de conversión la unidad va sola (antes "PZA/NULL").
        Assert.Equal("PZA", componente(3))
        Assert.Equal(2D, CDec(componente(4)))
        Assert.Equal(12D, CDec(componente(5)))
        Assert.Equal(6D, CDec(componente(6)))
        Assert.Equal("4", unidades)
        ' El libro lleva todos los renglones, con la existencia y las unidades bajo sus títulos.
        Using xl As New ClosedXML.Excel.XLWorkbook(UltimoLibro(inicio))
            Dim hoja = xl.Worksheet(1)
            ' Column numbers are found by title text in row 2 of the sheet, so the check does not
            ' depend on column positions.
            Dim columna As Func(Of String, Integer) = Function(titulo) hoja.Row(2).CellsUsed().First(Function(c) c.GetString() = titulo).Address.ColumnNumber
            Dim renglon = hoja.RowsUsed().First(Function(r) r.CellsUsed().Any(Function(c) c.GetString() = "MP9605"))
            Assert.Equal(6D, renglon.Cell(columna("Existencias")).GetValue(Of Decimal))
            Assert.Equal(4D, renglon.Cell(columna("Unidades")).GetValue(Of Decimal))
            Assert.Contains(hoja.CellsUsed(), Function(c) c.GetString() = "MP9604")
        End Using
        ' Aceptar explota la segunda estructura óptima elegida y Gráfico la dibuja (antes la del molde 9603).
        Assert.Equal({"PT9603", "MP9606"}, filas9608.Select(Function(f) f(0)))
        ' MP9606 needs 3 per piece in structure 9608, and the graph shows only that structure's
        ' root with MP9606.
        Assert.Equal(3D, CDec(filas9608(1)(1)))
        Assert.Equal({"PT9603:MP9606"}, grafico)
    End Sub

    ' Implosión con subensambles anidados: SE9685 (2 por pieza) lleva SE9686 (3), que lleva MP9605 (0.5);
    ' MP9604 (2 por pieza) viene después del subensamble. Lo requerido multiplica toda la cadena: 3 (antes 1.5)
    ' y al hermano no lo escala el subensamble (antes 6).
    <Fact>
    Public Sub ImplosionConSubensamblesAnidados()
        AbreEmpresaDemo()
        SiembraEstructura()
        SiembraProducto(9605, "MP9605", "MATERIA SEGUNDA")
        SiembraProducto(9685, "SE9685", "SUBENSAMBLE UNO")
        SiembraProducto(9686, "SE9686", "SUBENSAMBLE DOS")
        ' Nested chain: SE9685 at 2 per piece under E9603, SE9686 at 3 under SE9685's own root
        ' E9685, and MP9605 at 0.5 under E9686; subassembly rows use comp_mt 4 and each has its
        ' own root row.
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, rh, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES " &
            "('E9603', 'SE9685', 'SUBENSAMBLE UNO', 9685, 9603, 'OPERACION', 0, 4, '1', 2, 'P96', 1), ('0', 'E9685', 'SE9685', 9685, 9685, 'OPERACION', 0, 1, '1', 1, 'P96', 1), " &
            "('E9685', 'SE9686', 'SUBENSAMBLE DOS', 9686, 9685, 'OPERACION', 0, 4, '1', 3, 'P96', 1), ('0', 'E9686', 'SE9686', 9686, 9686, 'OPERACION', 0, 1, '1', 1, 'P96', 1), " &
            "('E9686', 'MP9605', 'MATERIA SEGUNDA', 9605, 9686, 'OPERACION', 0, 3, '1', 0.5, 'P96', 1)")
        Dim avisos As New List(Of String)
        Dim filas As New List(Of String())
        EnLaOpcion(Of FrmIng24)("M50017", avisos, Sub(frm)
            Using EligeEnBusqueda("PT9603", avisos)
                Llama(frm, "cmdF3P_Click", frm, EventArgs.Empty)
            End Using
            ' Only code and required quantity (cell 4) are kept from each list row.
            filas.AddRange(frm.tgvListaMat.Rows.Cast(Of DataGridViewRow).Select(Function(r) {CStr(r.Cells(0).Value), CStr(r.Cells(4).Value)}))
        End Sub)
        BorraSiembra()
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        ' Depth-first order puts each subassembly's contents before the sibling MP9604; MP9605
        ' needs 2 × 3 × 0.5 = 3 per piece, while MP9604 stays at 2.
        Assert.Equal({"PT9603", "SE9685", "SE9686", "MP9605", "MP9604"}, filas.Select(Function(f) f(0)))
        Assert.Equal(3D, CDec(filas(3)(1)))
        Assert.Equal(2D, CDec(filas(4)(1)))
    End Sub


    ' Como el usuario: Ingeniería > Materia prima por estructura; la materia en cada lista, y una clave
    ' que no existe.
    <Fact>
    Public Sub MateriaPrimaMuestraLaEstructuraYLaOrdenQueLaUsan()
        AbreEmpresaDemo()
        SiembraProducto(9640, "PT9640", "PRODUCTO CON MP")
        SiembraProducto(9641, "MP9641", "MATERIA USADA")
        Sql("DELETE FROM estruc_producto WHERE idprodu01 IN (9640, 9641)")
        ' PT9640's structure has MP9641 as its only component, 2 per piece.
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, comp_mt, unidad, cantidad, proceso) VALUES ('0', 'E9640', 'PT9640', 9640, 0, 'OPERACION', 1, '1', 1, 'P96')")
        Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, comp_mt, unidad, cantidad, proceso) VALUES ('E9640', 'MP9641', 'MATERIA USADA', 9641, 0, 'OPERACION', 3, '1', 2, 'P96')")
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9640)
        ' Order 9640 folio A has a root row for PT9640 on MAQ-9640 and a child row for MP9641, so
        ' the material is also used by an order.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, maquina, molde, cancel_vir) VALUES ('0', 'O9640', 9640, 1, 9640, 'A', 'MAQ-9640', 'OP', 0)")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, maquina, molde, cancel_vir) VALUES ('O9640', 'MP9641', 9641, 1, 9640, 'A', '', '', 0)")
        Dim avisos As New List(Of String)
        Dim padres As New List(Of String)
        Dim mensaje As String = Nothing
        EnLaOpcion(Of FrmIng15)("M50011", avisos, Sub(frm)
            ' Waits until the production combo is bound, or stops as soon as a message appears, so
            ' a load error does not hang the test.
            Espera(Function() frm.cmbProduccion.DataSource IsNot Nothing OrElse avisos.Count > 0)
            ' SelectionChangeCommitted is raised by user changes, not by setting SelectedValue
            ' from code, so each handler is called explicitly after its value is set.
            frm.cmbEstructura.SelectedValue = 9641D
            Llama(frm, "cmbEstructura_SelectionChangeCommitted", frm, EventArgs.Empty)
            ' Skips the new-row placeholder; the structure search fills codigo with parent codes,
            ' the production search fills orden_prod with order numbers.
            padres.AddRange(frm.dgvProdPadres.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells("codigo").Value).Trim))
            frm.cmbProduccion.SelectedValue = 9641D
            Llama(frm, "cmbProduccion_SelectionChangeCommitted", frm, EventArgs.Empty)
            padres.AddRange(frm.dgvProdPadres.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells("orden_prod").Value).Trim))
            ' An unknown key typed and confirmed with Enter must report "Registro no encontrado".
            frm.cmbEstructura.Text = "MP9699"
            Llama(frm, "cmbEstructura_KeyUp", frm.cmbEstructura, New KeyEventArgs(Keys.Enter))
            mensaje = frm.lblMensajes.Text
            ' El primer renglón del resultado y el mensaje quedan a la vista.
            AssertVisibles(frm.dgvProdPadres, frm.pnlMsg)
        End Sub)
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9640)
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        ' La materia 9641 la usa la estructura de PT9640 y la orden 9640A.
        Assert.Equal({"PT9640", "9640A"}, padres.ToArray)
        Assert.Equal("Registro no encontrado", mensaje)
        BorraSiembra()
    End Sub

    <Fact>
    Public Sub ActualizarListaProductosConYSinEstructuraYFiltraPorProducto()
        AbreEmpresaDemo()
        Dim frm As New FrmIng20
        Dim avisos As New List(Of String)
        Dim rejilla As DataGridView = CType(Campo(frm, "dgvMolMaq"), DataGridView)
        Dim filas As New List(Of String)
        Using CierraAvisos(avisos)
            frm.Show()
            ' Waits until the form has re-enabled Recargar and filled dtDatosMolMaq before
            ' anything is seeded.
            Espera(Function() CType(Campo(frm, "tstRecargar"), ToolStripButton).Enabled AndAlso Campo(frm, "dtDatosMolMaq") IsNot Nothing)
            ' Productos dados de alta con la forma abierta: Actualizar los trae.
            SiembraProducto(9642, "PT9642", "PRODUCTO CON ESTRUCTURA")
            SiembraProducto(9643, "PT9643", "PRODUCTO SIN ESTRUCTURA")
            Sql("DELETE FROM moldes WHERE codigo_m = @p0", "OP9642")
            Sql("INSERT INTO moldes (cve_molde, nombre, n_cav, codigo_m, estado, proceso) VALUES ('OP9642', 'OPERACION 9642', 1, 'OP9642', 1, 'P96')")
            Dim molde As Integer = CInt(Sql("SELECT id_molde FROM moldes WHERE codigo_m = @p0", "OP9642").Rows(0)(0))
            Sql("DELETE FROM estruc_producto WHERE idprodu01 = @p0", 9642)
            Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, comp_mt, unidad, cantidad, proceso, n_optimo) VALUES ('0', 'E9642', 'PT9642', 9642, @p0, 'OPERACION 9642', 1, '1', 1, 'P96', 1)", molde)
            Llama(frm, "tstRecargar_Click", frm, EventArgs.Empty)
            ' Recargar enabled again is taken as the sign that the reload finished.
            Espera(Function() CType(Campo(frm, "tstRecargar"), ToolStripButton).Enabled)
            ' Filtering by product with ESTRUCTURA matches both CON ESTRUCTURA and SIN ESTRUCTURA;
            ' the product without a structure shows an empty operation.
            CType(Campo(frm, "rdoProducto"), RadioButton).Checked = True
            Escribe(frm, "txtDatBuscar", "ESTRUCTURA")
            filas.AddRange(rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) Convert.ToString(r.Cells("cprod").Value) & ":" & Convert.ToString(r.Cells("cmol").Value)))
        End Using
        frm.Hide()
        Sql("DELETE FROM moldes WHERE codigo_m = @p0", "OP9642")
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Assert.Equal({"PT9642:OP9642", "PT9643:"}, filas.ToArray)
        BorraSiembra()
    End Sub

    ' Como el usuario: Ingeniería > Relación de productos con la operación integradora; la operación y
    ' sus productos tecleados (uno que no existe), Agregar cada uno y Guardar.
    <Fact>
    Public Sub OperacionIntegradoraGuardaLosProductosAgregados()
        AbreEmpresaDemo()
        SiembraProducto(9644, "PT9644", "PRODUCTO INTEGRADO A")
        SiembraProducto(9645, "PT9645", "PRODUCTO INTEGRADO B")
        Sql("DELETE FROM moldes WHERE codigo_m = @p0", "OI9644")
        ' The operation is created already marked integrador = 1, and its products are cleared so
        ' only those added by the form are counted.
        Sql("INSERT INTO moldes (cve_molde, nombre, n_cav, codigo_m, estado, proceso, integrador) VALUES ('OI9644', 'INTEGRADORA', 1, 'OI9644', 1, 'P96', 1)")
        Dim molde As Integer = CInt(Sql("SELECT id_molde FROM moldes WHERE codigo_m = @p0", "OI9644").Rows(0)(0))
        Sql("DELETE FROM moldeintegrador WHERE id_molde = @p0", molde)
        Dim avisos As New List(Of String)
        Dim mensaje As String = Nothing
        EnLaOpcion(Of FrmIng18)("M50014", avisos, Sub(frm)
            ' The operation is loaded first, then an unknown product key, which must set "Registro
            ' no encontrado".
            frm.txtBusquedaMolde.Text = "OI9644"
            Llama(frm, "txtBusquedaMolde_LostFocus", frm, EventArgs.Empty)
            frm.txtBusquedaProductos.Text = "PT9699"
            Llama(frm, "txtBusquedaProductos_LostFocus", frm, EventArgs.Empty)
            mensaje = frm.lblMensajes.Text
            ' La clave del producto se teclea y el mensaje se lee: nada los tapa.
            AssertVisibles(frm.txtBusquedaProductos, frm.pnlMsg)
            ' Each product is looked up through LostFocus and added; tsbAceptar then saves the
            ' list.
            For Each codigo As String In {"PT9644", "PT9645"}
                frm.txtBusquedaProductos.Text = codigo
                Llama(frm, "txtBusquedaProductos_LostFocus", frm, EventArgs.Empty)
                Llama(frm, "tsbAgregar_Click", frm, EventArgs.Empty)
            Next
            Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
        End Sub)
        ' Ordered so the products compare as 9644 then 9645.
        Dim dt As DataTable = Sql("SELECT idprodu01 FROM moldeintegrador WHERE id_molde = @p0 ORDER BY idprodu01", molde)
        Dim integrador As Object = Sql("SELECT integrador FROM moldes WHERE id_molde = @p0", molde).Rows(0)(0)
        Sql("DELETE FROM moldeintegrador WHERE id_molde = @p0", molde)
        Sql("DELETE FROM moldes WHERE id_molde = @p0", molde)
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Assert.Equal("Registro no encontrado", mensaje)
        Assert.Equal({9644, 9645}, dt.Rows.Cast(Of DataRow).Select(Function(r) CInt(r(0))).ToArray)
        ' Con los dos productos que permiten guardar, la operación queda marcada como integradora.
        Assert.Equal(1, CInt(integrador))
        BorraSiembra()
    End Sub

    ' Como el usuario: Ingeniería > Marbetes; la orden de 100 piezas con F3 y tres rangos: 101-150, uno de
    ' 60 que pasa de los 50 pendientes y 151-200.
    <Fact>
    Public Sub MarbetesGuardaElRangoDeLaOrdenElegida()
        AbreEmpresaDemo()
        ' An order of 100 pieces with producir 0, so all 100 labels are pending.
        Dim ident As Integer = SiembraOrdenMarbetes(9646, "PRODUCTO MARBETE")
        Dim avisos As New List(Of String)
        Dim pendientes As New List(Of String)
        Dim rejilla As Integer
        EnLaOpcion(Of FrmIng21)("M50016", avisos, Sub(frm)
            AssertVisibles(frm.TxtMarbeteInicio, frm.TxtMarbeteFin)
            ' The folio text joins order, folio and document type: 9646, A and OP give 9646A->OP.
            Using EligeEnBusqueda("9646A->OP", avisos)
                Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
            End Using
            pendientes.Add(frm.txtPendientes.Text)
            ' 101-150 is 50 labels and leaves 50 pending; 151-210 is 60, more than the 50 pending,
            ' and is refused; 151-200 uses the last 50, leaving 0.
            For Each rango As String() In {New String() {"101", "150"}, New String() {"151", "210"}, New String() {"151", "200"}}
                frm.TxtMarbeteInicio.Text = rango(0)
                frm.TxtMarbeteFin.Text = rango(1)
                Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                pendientes.Add(frm.txtPendientes.Text)
            Next
            ' The grid of saved ranges must show the two accepted rows.
            rejilla = frm.DgvPedidos.RowCount
        End Sub)
        ' Ordered by the first label so row 1 is the 151-200 range of 50 labels.
        Dim dt As DataTable = Sql("SELECT id_prod, marb_ini, marb_fin, marb_total FROM tblmarbetes WHERE id_docto = @p0 ORDER BY marb_ini", ident)
        BorraOrdenMarbetes(9646, ident)
        Assert.Equal({"Guardado correctamente", "No se pueden cargar mas marbetes de los pendientes", "Guardado correctamente"}, avisos.ToArray)
        ' Producir 0: pendiente la cantidad de la orden (100), que baja con cada rango guardado.
        Assert.Equal({"100", "50", "50", "0"}, pendientes.ToArray)
        Assert.Equal(2, dt.Rows.Count)
        Assert.Equal(9646, CInt(dt.Rows(0)("id_prod")))
        Assert.Equal(50, CInt(dt.Rows(1)("marb_total")))
        Assert.Equal(2, rejilla)
        BorraSiembra()
    End Sub

    ' La orden de 100 piezas ya tiene el rango 1-100 (nada pendiente): elegido en la rejilla, se
    ' acorta a 1-90 y se guarda.
    <Fact>
    Public Sub MarbetesCambiaElRangoGuardadoSinPendientes()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrdenMarbetes(9647, "PRODUCTO MARBETE DOS")
        ' Range 1-100 with total 100 covers the whole order, so nothing is pending when it is
        ' chosen.
        Sql("INSERT INTO tblmarbetes (fecha, id_docto, id_prod, marb_ini, marb_fin, marb_total, observac) VALUES (@p0, @p1, 9647, 1, 100, 100, '')", Date.Today, ident)
        Dim avisos As New List(Of String)
        Dim pendientes As New List(Of String)
        EnLaOpcion(Of FrmIng21)("M50016", avisos, Sub(frm)
            Using EligeEnBusqueda("9647A->OP", avisos)
                Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
            End Using
            pendientes.Add(frm.txtPendientes.Text)
            ' Clicking the end cell of the saved range loads it into the boxes, so Guardar changes
            ' that range instead of adding one; 1-90 frees 10 labels.
            frm.DgvPedidos.CurrentCell = frm.DgvPedidos.Rows(0).Cells("cmarbetefin")
            Llama(frm, "DgvPedidos_CellClick", frm.DgvPedidos, New DataGridViewCellEventArgs(frm.DgvPedidos.CurrentCell.ColumnIndex, 0))
            frm.TxtMarbeteFin.Text = "90"
            Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
            pendientes.Add(frm.txtPendientes.Text)
        End Sub)
        Dim dt As DataTable = Sql("SELECT marb_ini, marb_fin, marb_total FROM tblmarbetes WHERE id_docto = @p0", ident)
        BorraOrdenMarbetes(9647, ident)
        BorraSiembra()
        Assert.Equal({"Guardado correctamente"}, avisos.ToArray)
        Assert.Equal({"0", "10"}, pendientes.ToArray)
        ' Still one row after the save: the range was updated to 90 labels.
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(90, CInt(dt.Rows(0)("marb_total")))
    End Sub

    ' Orden de marbetes de 100 piezas (producir 0) del producto PT<orden>, con su seguimiento y su estado
    ' (concepto) y sin marbetes; da el ident de su renglón del plan.
    Private Shared Function SiembraOrdenMarbetes(orden As Integer, nombre As String) As Integer
        SiembraProducto(orden, "PT" & orden, nombre)
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", orden)
        ' Root plan row with codigo O<order>, folio A and document type OP, quantity 100 and
        ' producir 0.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, cnombrep01, cantidad, producir) VALUES ('0', @p1, @p0, 1, @p0, 'A', 'OP', '', @p2, 100, 0)", orden, "O" & orden, nombre)
        Dim ident As Integer = CInt(Sql("SELECT ident FROM planea_produccion WHERE orden = @p0", orden).Rows(0)(0))
        ' seguimiento uses the order as both folio and estado, and a concept whose ident and
        ' ctipodoc equal the order is described TERMINADA, so the order's status resolves to that
        ' concept.
        Sql("DELETE FROM seguimiento WHERE cfolio = @p0", orden)
        Sql("INSERT INTO seguimiento (cfolio, estado, serie) VALUES (@p0, @p0, '')", orden)
        Sql("DELETE FROM tblconceptostk WHERE ident = @p0", orden)
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (@p0, @p1, 'TERMINADA', @p0)", orden, CStr(orden))
        ' Any labels of the plan row are cleared before its ident is returned.
        Sql("DELETE FROM tblmarbetes WHERE id_docto = @p0", ident)
        Return ident
    End Function

    Private Shared Sub BorraOrdenMarbetes(orden As Integer, ident As Integer)
        ' Labels are deleted by the plan ident, the other rows by order number.
        Sql("DELETE FROM tblmarbetes WHERE id_docto = @p0", ident)
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", orden)
        Sql("DELETE FROM seguimiento WHERE cfolio = @p0", orden)
        Sql("DELETE FROM tblconceptostk WHERE ident = @p0", orden)
    End Sub

    ' Orden 9670A->OP de PT9670 (proceso P97) con su materia MP9671 y dos movimientos del
    ' anfitrión marcados con el folio de la orden; el del terminado lleva lote en tblMovExt.
    Private Shared Sub SiembraOrden9670()
        SiembraProducto(9670, "PT9670", "PRODUCTO KARDEX")
        SiembraProducto(9671, "MP9671", "MATERIA KARDEX")
        ' Cleans first so the seed can run again on the same keys.
        BorraOrden9670()
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P97', 'PROCESO 97', 3600, 0, 0, 0, 0, 0, 0, 1)")
        ' Order 9670A->OP: PT9670 at section 1 with quantity 10 and MP9671 at section 3 with 20,
        ' both in process P97.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, cnombrep01, cantidad, producir, proceso, grupo, subgrupo) VALUES ('0', 'O9670', 9670, 1, 9670, 'A', 'OP', '', 'PRODUCTO KARDEX', 10, 10, 'P97', 0, 0)")
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, cnombrep01, cantidad, producir, proceso, grupo, subgrupo) VALUES ('O9670', 'MP9671', 9671, 3, 9670, 'A', 'OP', '', 'MATERIA KARDEX', 20, 0, 'P97', 0, 0)")
        ' Each array is movement id, product id and units; CNETO is units × 3 at cost 3, and
        ' CTEXTOEXTRA1 carries the folio text that ties the movement to the order.
        For Each m As Integer() In {New Integer() {9670, 9670, 10}, New Integer() {9671, 9671, 20}}
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CNETO, CCOSTOCAPTURADO, CTEXTOEXTRA1, CFECHA) VALUES (@p0, 0, @p1, 1, @p2, @p2 * 3, 3, '9670A->OP', @p3)", m(0), m(1), m(2), New Date(2026, 3, 5))
        Next
        ' Extended data only for movement 9670, with productive lot L9670 and commercial lot
        ' C9670.
        Sql("INSERT INTO tblMovExt (ciddocumen, cidmovimie, loteop, loteprod, lotecom) VALUES (0, 9670, '', 'L9670', 'C9670')")
    End Sub

    Private Shared Sub BorraOrden9670()
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9670)
        Sql("DELETE FROM procesos WHERE clave = @p0", "P97")
        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO IN (9670, 9671)")
        Sql("DELETE FROM tblMovExt WHERE cidmovimie IN (9670, 9671)")
    End Sub

    ' El libro más reciente que el sustituto de Excel dejó en la carpeta temporal.
    Private Shared Function UltimoLibro(desde As Date) As String
        ' Keeps the Libro*.xlsx files in the temp folder written at or after desde and returns the
        ' latest; Nothing when there is none.
        Return IO.Directory.GetFiles(IO.Path.GetTempPath(), "Libro*.xlsx").Where(Function(f) IO.File.GetLastWriteTime(f) >= desde).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).LastOrDefault()
    End Function

    <Fact>
    Public Sub KardexGlobalDeLaOrdenMuestraSusMovimientosYHaceLibro()
        AbreEmpresaDemo()
        SiembraOrden9670()
        ' Como la opción M75008 del menú (Reportes > Reporte Kárdex Global): la forma por su nombre.
        Dim frm As Form = FrmPrincipal.AbreForma("FrmRptIng22")
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Dim filas As New List(Of String)
        Using CierraAvisos(avisos)
            frm.Show()
            ' With the folio filter checked, both ends of the range pick the same folio, so one
            ' order is reported.
            CType(Campo(frm, "chkFolioOP"), CheckBox).Checked = True
            Using EligeEnBusqueda("9670A->OP", avisos)
                Llama(frm, "btnFolioIni_Click", frm, EventArgs.Empty)
            End Using
            Using EligeEnBusqueda("9670A->OP", avisos)
                Llama(frm, "btnFolioFin_Click", frm, EventArgs.Empty)
            End Using
            Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
            Dim rejilla As DataGridView = CType(Campo(frm, "dgvReporte"), DataGridView)
            ' Cells 4 to 13 of each data row are joined into one string, so a failure shows the
            ' rows.
            filas.AddRange(rejilla.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) String.Join(";", Enumerable.Range(4, 10).Select(Function(c) Convert.ToString(r.Cells(c).Value)))))
        End Using
        frm.Hide()
        BorraOrden9670()
        BorraSiembra()
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos) & " || " & String.Join(" / ", filas))
        ' Two rows: the movement of PT9670 and the one of MP9671.
        Assert.Equal(2, filas.Count)
        Dim libro As String = UltimoLibro(inicio)
        Assert.NotNull(libro)
        ' The workbook must hold the title, the lot L9670 from tblMovExt and the material code.
        Using xl As New ClosedXML.Excel.XLWorkbook(libro)
            Dim celdas = xl.Worksheet(1).CellsUsed().Select(Function(c) c.GetString()).ToList()
            Assert.Contains("Reporte Kárdex Global", celdas)
            Assert.Contains("L9670", celdas)
            Assert.Contains("MP9671", celdas)
        End Using
    End Sub

    ' Trabajo: Kárdex Global (FrmRptIng22) por rango de lotes comerciales, con la orden 9670A (lote C9670)
    ' y la 9688A (lote C9688): el rango C9688 a C9688 lista solo la 9688A (antes el rango se leía de los
    ' Id de los lotes productivos, así que salían las dos).
    <Fact>
    Public Sub KardexGlobalPorLoteComercialListaSoloSuOrden()
        AbreEmpresaDemo()
        SiembraOrden9670()
        ' A second order 9688 with fractional quantities, one material movement and commercial lot
        ' C9688.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, cnombrep01, cantidad, producir, proceso, grupo, subgrupo) VALUES ('0', 'O9688', 9670, 1, 9688, 'A', 'OP', '', 'PRODUCTO KARDEX', 4.5, 4.5, 'P97', 0, 0), ('O9688', 'MP9671', 9671, 3, 9688, 'A', 'OP', '', 'MATERIA KARDEX', 9.25, 0, 'P97', 0, 0)")
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CNETO, CCOSTOCAPTURADO, CTEXTOEXTRA1, CFECHA) VALUES (9688, 0, 9671, 1, 9.25, 27.75, 3, '9688A->OP', @p0)", New Date(2026, 3, 6))
        Sql("INSERT INTO tblMovExt (ciddocumen, cidmovimie, loteop, loteprod, lotecom) VALUES (0, 9688, '', 'L9688', 'C9688')")
        Dim avisos As New List(Of String)
        Dim folios As New List(Of String)
        Try
            ' The message timer and the form are both disposed when the block ends.
            Using t As Timer = CierraAvisos(avisos), frm As New FrmRptIng22
                frm.Show()
                CType(Campo(frm, "chkLoteCom"), CheckBox).Checked = True
                ' Start and end of the commercial lot range both pick C9688.
                For Each boton In {"btnLoteComIni_Click", "btnLoteComFin_Click"}
                    Using EligeEnBusqueda("C9688", avisos)
                        Llama(frm, boton, frm, EventArgs.Empty)
                    End Using
                Next
                Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                folios.AddRange(CType(Campo(frm, "dgvReporte"), DataGridView).Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(4).Value)))
                frm.Hide()
            End Using
        Finally
            BorraOrden9670()
            Sql("DELETE FROM planea_produccion WHERE orden = 9688")
            Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO = 9688")
            Sql("DELETE FROM tblMovExt WHERE cidmovimie = 9688")
            BorraSiembra()
        End Try
        Assert.Empty(avisos)
        ' Every listed row must belong to order 9688, so the distinct folios are exactly one.
        Assert.Equal({"9688A->OP"}, folios.Distinct())
    End Sub

    ' Orden terminada (seguimiento en estado 9672+) de un producto, con una materia debajo.
    Private Shared Sub SiembraOrdenTerminada(orden As Integer)
        SiembraProducto(orden, "PT" & orden, "PRODUCTO SEGUIDO")
        SiembraProducto(orden + 1, "MP" & orden, "MATERIA SEGUIDA")
        BorraOrdenTerminada(orden)
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P97', 'PROCESO 97', 3600, 0, 0, 0, 0, 0, 0, 1)")
        ' || concatenates in this SQL, so the root's codigo is O followed by the order number; the
        ' root has ent_prod 5 and sufijo 1.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, serie, cnombrep01, cantidad, producir, proceso, bactiva, sufijo, ent_prod, salida_act, cantidad_u) VALUES ('0', 'O' || @p0, @p0, 1, @p0, 'A', 'OP', '', '1', 'PRODUCTO SEGUIDO', 10, 0, 'P97', 0, 1, 5, 0, 1)", orden)
        ' The material row hangs from that root: product orden + 1 at section 3, quantity 20,
        ' sufijo 2.
        Sql("INSERT INTO planea_produccion (padre, codigo, idprodu01, seccion, orden, folio, tipodoc, seriedoc, serie, cnombrep01, cantidad, producir, proceso, bactiva, sufijo, ent_prod, salida_act, cantidad_u) VALUES ('O' || @p0, 'MP' || @p0, @p1, 3, @p0, 'A', 'OP', '', '1', 'MATERIA SEGUIDA', 20, 0, 'P97', 0, 2, 0, 0, 2)", orden, orden + 1)
        ' The order's status is the concept whose ident equals the order, described TERMINADA.
        Sql("INSERT INTO seguimiento (cfolio, estado, serie, tipodoc) VALUES (@p0, @p0, '', 'OP')", orden)
        Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (@p0, 'T', 'TERMINADA', @p0)", orden)
    End Sub

    Private Shared Sub BorraOrdenTerminada(orden As Integer)
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", orden)
        Sql("DELETE FROM procesos WHERE clave = @p0", "P97")
        Sql("DELETE FROM seguimiento WHERE cfolio = @p0", orden)
        Sql("DELETE FROM tblconceptostk WHERE ident = @p0", orden)
    End Sub

    ' Elige el renglón de la rejilla cuyo texto de la columna 0 empieza con el dado.
    Private Shared Sub Elige(rejilla As DataGridView, texto As String)
        ' First throws when no row matches, so a missing row fails the test at once.
        rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) Convert.ToString(r.Cells(0).Value).Trim.StartsWith(texto)).Cells(0)
    End Sub

    ' Marbetes por orden (FrmRptIng21): la selección libre y luego el rango de folios 9672R01->OP a 9676R01->OP
    ' (folio con la letra R de la empresa), que lleva las dos órdenes al libro.
    <Fact>
    Public Sub MarbetesPorOrdenEnSeleccionLibreHaceLibroConRangosYTotales()
        AbreEmpresaDemo()
        SiembraOrdenTerminada(9672)
        SiembraOrdenTerminada(9676)
        ' Folio R01 turns the order texts into 9672R01->OP and 9676R01->OP.
        Sql("UPDATE planea_produccion SET folio = 'R01' WHERE orden IN (9672, 9676)")
        ' One label row per root (padre '0'), labels 1-40 with the note CAJA.
        Sql("INSERT INTO tblmarbetes (id_docto, id_prod, marb_ini, marb_fin, marb_total, observac) SELECT ident, orden, 1, 40, 40, 'CAJA' FROM planea_produccion WHERE orden IN (9672, 9676) AND padre = '0'")
        Dim frm As New FrmRptIng21
        Dim avisos As New List(Of String)
        Dim inicio As Date = Now.AddSeconds(-1)
        Using CierraAvisos(avisos)
            frm.Show()
            Dim libre As RadioButton = CType(Campo(frm, "rdbLibre"), RadioButton)
            libre.Checked = True
            ' Setting Checked from code does not raise Click, so rdbLibre_Click is called to
            ' switch the form to free selection.
            Llama(frm, "rdbLibre_Click", libre, EventArgs.Empty)
            Elige(CType(Campo(frm, "dgvFuente"), DataGridView), "9672R01->OP")
            ' tsbNuevo_Click produces the workbook from the single chosen order; it runs again
            ' once the folio range is set.
            Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
            CType(Campo(frm, "rdbFolio"), RadioButton).Checked = True
            Dim desde As ComboBox = CType(Campo(frm, "cmbFolioInicio"), ComboBox), hasta As ComboBox = CType(Campo(frm, "cmbFolioFin"), ComboBox)
            desde.SelectedIndex = desde.FindStringExact("9672R01->OP")
            hasta.SelectedIndex = hasta.FindStringExact("9676R01->OP")
            Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
        End Using
        frm.Hide()
        ' Labels are removed by product id, which equals the order number here.
        Sql("DELETE FROM tblmarbetes WHERE id_prod IN (9672, 9676)")
        BorraOrdenTerminada(9672)
        BorraOrdenTerminada(9676)
        BorraSiembra()
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Using xl As New ClosedXML.Excel.XLWorkbook(UltimoLibro(inicio))
            ' Values from every sheet are gathered, since the two orders and their totals may sit
            ' on different sheets.
            Dim celdas = xl.Worksheets.SelectMany(Function(h) h.CellsUsed()).Select(Function(c) c.GetString().Trim).ToList()
            Assert.Contains("9672R01->OP", celdas)
            Assert.Contains("9676R01->OP", celdas)
            Assert.Contains("PT9672", celdas)
            Assert.Contains("CAJA", celdas)
            Assert.Contains("40", celdas)
        End Using
    End Sub

    <Fact>
    Public Sub SeguimientoDeLaOrdenElegidaSaleEnLibroYPdf()
        AbreEmpresaDemo()
        SiembraOrdenTerminada(9674)
        Dim avisos As New List(Of String)
        Dim frm As New FrmRptIng24
        Try
            ' The first lambda drives the form and the second checks the resulting workbook,
            ' passed in as xl.
            LibroDelReporte("rpt9674", "OrdenSeguimiento*",
                Sub()
                    ' Al abrirse, la lista final filtra p.ident >= la orden del primer folio (Value lleva la
                    ' orden): puede quedar vacía y avisar; ese aviso no cuenta aquí.
                    Using CierraAvisos(New List(Of String))
                        frm.Show()
                    End Using
                    Using CierraAvisos(avisos)
                        ' Pasar todas y regresarlas, y la elegida ida y vuelta, deja cada renglón como estaba
                        ' (antes Agregar todo leía una cuarta columna y Regresar revolvía orden e identificador).
                        Llama(frm, "btnAgregaTodo_Click", frm, EventArgs.Empty)
                        Llama(frm, "btnRegresaTodo_Click", frm, EventArgs.Empty)
                        Elige(CType(Campo(frm, "dgvFuente"), DataGridView), "9674")
                        Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
                        Elige(CType(Campo(frm, "dgvDestino"), DataGridView), "9674")
                        Llama(frm, "btnRegresaUno_Click", frm, EventArgs.Empty)
                        Elige(CType(Campo(frm, "dgvFuente"), DataGridView), "9674")
                        Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
                        ' Free selection uses the orders then in dgvDestino when Aceptar runs.
                        CType(Campo(frm, "rdbLibre"), RadioButton).Checked = True
                        Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    End Using
                    frm.Hide()
                    Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                End Sub,
                Sub(xl)
                    Dim celdas = xl.Worksheets.SelectMany(Function(h) h.CellsUsed()).Select(Function(c) c.GetString().Trim).ToList()
                    ' Una hoja por orden; el renglón de la OP lleva su producto y descripción.
                    Assert.Equal("9674A->OP", xl.Worksheets.First(Function(h) h.Name.StartsWith("9674")).Name)
                    Assert.Contains("PT9674", celdas)
                    Assert.Contains("PRODUCTO SEGUIDO", celdas)
                End Sub)
        Finally
            BorraOrdenTerminada(9674)
            BorraSiembra()
        End Try
    End Sub

    ' Dos procesos 9611-9612, los únicos de la rejilla (como en una empresa con sólo esos): el elegido
    ' llena sus cajas y se elimina.
    <Fact>
    Public Sub ProcesoElegidoSeEliminaYLaRejillaSeRecarga()
        AbreEmpresaDemo()
        For Each clave As String In {"P9611", "P9612"}
            Sql("DELETE FROM procesos WHERE clave = @p0", clave)
            Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES (@p0, 'PROCESO A ELIMINAR', 3600, 0, 0, 0, 0, 0, 0, 1)", clave)
        Next
        Dim frm As New FrmIng11
        Dim avisos As New List(Of String)
        Dim rejilla As DataGridView = CType(Campo(frm, "DgvProceso"), DataGridView)
        Dim claves As New List(Of String)
        Using ContestaSi(avisos)
            frm.Show()
            ' Filters the bound DataTable's view to the two seeded keys, so the grid behaves as if
            ' only they existed.
            CType(rejilla.DataSource, DataTable).DefaultView.RowFilter = "clave IN ('P9611', 'P9612')"
            ' Making a row current fills the edit boxes, checked here through txtClave.
            rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells("clave").Value.ToString.Trim = "P9612").Cells(0)
            Assert.Equal("P9612", CType(Campo(frm, "txtClave"), TextBox).Text)
            ' ToolStripButton1 deletes the process shown; its confirmation is answered yes and
            ' recorded.
            Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
            claves.AddRange(rejilla.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("clave").Value.ToString.Trim))
        End Using
        frm.Hide()
        Dim quedan As Integer = Sql("SELECT clave FROM procesos WHERE clave IN ('P9611', 'P9612')").Rows.Count
        Sql("DELETE FROM procesos WHERE clave IN ('P9611', 'P9612')")
        Assert.Equal({"¿Deseas eliminar el registro seleccionado?"}, avisos.ToArray)
        ' One of the two seeded processes remains in the table, and the reloaded grid keeps P9611
        ' only.
        Assert.Equal(1, quedan)
        Assert.DoesNotContain("P9612", claves)
        Assert.Contains("P9611", claves)
    End Sub

    ' Cerrar con una operación elegida (integradora) y sin cambios no pregunta si sale sin guardar (antes
    ' comparaba Estado, Proceso, Propiedad e Integrador con otras columnas y preguntaba siempre).
    <Fact>
    Public Sub OperacionElegidaSinCambiosCierraSinPreguntar()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 30").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, '1', 'ACTIVO', 30)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 91").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, 'PROPIO', 'PROPIO', 91)")
        Sql("DELETE FROM procesos WHERE clave = @p0", "P96")
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P96', 'PROCESO 96', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Sql("DELETE FROM moldes WHERE cve_molde = @p0", "OP9616")
        ' The operation uses the highest existing status and property idents, an already masked
        ' code, tcambiom 1.5 and integrador 1, so the form has a full record to load.
        Sql("INSERT INTO moldes (cve_molde, nombre, n_cav, tcambiom, codigo_m, estado, proceso, observacio, propiedad, integrador) VALUES ('OP9616', 'OPERACION 9616', 2, 1.5, 'OPE-OPE-961-60', @p0, 'P96', 'SIN CAMBIOS', @p1, 1)",
            CDec(Sql("SELECT MAX(ident) FROM tblconceptostk WHERE ctipodoc = 30").Rows(0)(0)), CDec(Sql("SELECT MAX(ident) FROM tblconceptostk WHERE ctipodoc = 91").Rows(0)(0)))
        Dim frm As New FrmIng03
        Dim avisos As New List(Of String)
        Try
            Using ContestaSi(avisos)
                frm.Show()
                Dim rejilla As DataGridView = CType(Campo(frm, "DgvMoldes"), DataGridView)
                ' Selecting the row loads it; closing right away with no edits must raise no
                ' question, so avisos stays empty.
                rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "OP9616").Cells(0)
                frm.Close()
            End Using
            Assert.Empty(avisos)
        Finally
            Sql("DELETE FROM moldes WHERE cve_molde = @p0", "OP9616")
            BorraSiembra()
        End Try
    End Sub

    ' Operación OP9615 con el estado y la propiedad que haya (o los que siembra la prueba de alta); su
    ' producto 9615 tiene un ciclo en segundos y uno batch de OP9615 y uno de otra operación.
    <Fact>
    Public Sub OperacionElegidaSeModificaConSuEstadoYSeElimina()
        AbreEmpresaDemo()
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 30").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, '1', 'ACTIVO', 30)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ctipodoc = 91").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (1, 'PROPIO', 'PROPIO', 91)")
        ' The highest idents of both concepts are the values the operation is stored with and must
        ' keep after the edit.
        Dim estado As Decimal = CDec(Sql("SELECT MAX(ident) FROM tblconceptostk WHERE ctipodoc = 30").Rows(0)(0))
        Dim propiedad As Decimal = CDec(Sql("SELECT MAX(ident) FROM tblconceptostk WHERE ctipodoc = 91").Rows(0)(0))
        Sql("DELETE FROM procesos WHERE clave = @p0", "P96")
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P96', 'PROCESO 96', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Sql("DELETE FROM moldes WHERE cve_molde = @p0", "OP9615")
        Sql("INSERT INTO moldes (cve_molde, nombre, n_cav, tcambiom, codigo_m, estado, proceso, observacio, propiedad, integrador) VALUES ('OP9615', 'OPERACION 9615', 2, 0, 'OPE-OPE-961-50', @p0, 'P96', '', @p1, 0)", estado, propiedad)
        Dim idMolde As Integer = CInt(Sql("SELECT id_molde FROM moldes WHERE cve_molde = @p0", "OP9615").Rows(0)(0))
        Sql("DELETE FROM moldes_maquina WHERE idprodu01 = 9615")
        ' Three cycles of product 9615: one in seconds on MQ9615S and one batch with lot 500 on
        ' MQ9615B for OP9615, both with p_hora 1, and one on MQ9615O for operation 0 with 77; each
        ' value's meaning comes from the table's column order.
        Sql("INSERT INTO moldes_maquina VALUES (9615, @p0, 'MQ9615S', 1, 30, 1, 0, 1, 0, 1), (9615, @p0, 'MQ9615B', 1, 2, 1, 0, 2, 500, 1), (9615, 0, 'MQ9615O', 1, 10, 77, 0, 1, 0, 1)", idMolde)
        Dim frm As New FrmIng03
        Dim avisos As New List(Of String)
        Dim rejilla As DataGridView = CType(Campo(frm, "DgvMoldes"), DataGridView)
        Dim dt As DataTable
        Using ContestaSi(avisos)
            frm.Show()
            rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "OP9615").Cells(0)
            Escribe(frm, "TxbNombre", "OPERACION MODIFICADA")
            ' Saving the edited operation rewrites its name, keeps its status and property, and
            ' leaves the cycles of OP9615 recomputed from its 2 cavities.
            Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
            ' Read between saving and deleting, since the row is gone afterwards.
            dt = Sql("SELECT nombre, estado, propiedad FROM moldes WHERE cve_molde = @p0", "OP9615")
            rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "OP9615").Cells(0)
            ' ToolStripButton3 deletes the reselected operation after its confirmation; the cycle
            ' rows are checked afterwards.
            Llama(frm, "ToolStripButton3_Click", frm, EventArgs.Empty)
        End Using
        frm.Hide()
        Dim quedan As Integer = Sql("SELECT cve_molde FROM moldes WHERE cve_molde = @p0", "OP9615").Rows.Count
        Dim ciclos As DataTable = Sql("SELECT cve_maq, p_hora FROM moldes_maquina WHERE idprodu01 = 9615 ORDER BY cve_maq")
        Sql("DELETE FROM moldes_maquina WHERE idprodu01 = 9615")
        Sql("DELETE FROM moldes WHERE cve_molde = @p0", "OP9615")
        BorraSiembra()
        ' Only the deletion asked a question; saving raised no message.
        Assert.Equal({"Desea eliminar la celda seleccionada"}, avisos.ToArray)
        Assert.Equal("OPERACION MODIFICADA", dt.Rows(0)("nombre").ToString.Trim)
        Assert.Equal(estado, CDec(dt.Rows(0)("estado")))
        Assert.Equal(propiedad, CDec(dt.Rows(0)("propiedad")))
        Assert.Equal(0, quedan)
        ' Segundos: 3600 / 30 * 2 = 240; batch: 3600 * 500 / (2 * 3600) = 250; la otra operación queda.
        Assert.Equal({"MQ9615B=250", "MQ9615O=77", "MQ9615S=240"}, ciclos.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim & "=" & CDec(r(1)).ToString("0.##")).ToArray)
    End Sub

    <Fact>
    Public Sub CentroDadoDeBajaSigueElegidoYEsElQueSeElimina()
        AbreEmpresaDemo()
        For Each clave As String In {"MAQ-9621", "MAQ-9622", "MAQ-9623"}
            Sql("DELETE FROM maquinas WHERE clave = @p0", clave)
            Sql("INSERT INTO maquinas (clave, nombre, consumo_kw, precio_kw, linea, estado) VALUES (@p0, 'PRENSA BAJA', 0, 0, 0, 0)", clave)
        Next
        Dim frm As New FrmIng02
        Dim avisos As New List(Of String)
        Dim rejilla As DataGridView = CType(Campo(frm, "DgvMaquinas"), DataGridView)
        Dim elegida As String
        Using ContestaSi(avisos)
            frm.Show()
            rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = "MAQ-9622").Cells(0)
            ' Dar de baja must keep MAQ-9622 as the current row, so the following delete removes
            ' that centre and not another.
            Llama(frm, "tsbBaja_Click", frm, EventArgs.Empty)
            elegida = rejilla.CurrentRow.Cells(0).Value.ToString.Trim
            Llama(frm, "tstElimina_Click", frm, EventArgs.Empty)
        End Using
        frm.Hide()
        Dim quedan As DataTable = Sql("SELECT clave FROM maquinas WHERE clave IN ('MAQ-9621', 'MAQ-9622', 'MAQ-9623') ORDER BY clave")
        Sql("DELETE FROM maquinas WHERE clave IN ('MAQ-9621', 'MAQ-9622', 'MAQ-9623')")
        ' Two messages are expected, one from the deactivation and one from the deletion.
        Assert.Equal(2, avisos.Count)
        Assert.Equal("MAQ-9622", elegida)
        Assert.Equal({"MAQ-9621", "MAQ-9623"}, quedan.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim).ToArray)
    End Sub

    ' MAQ-9624 tiene un plan de ayer a mañana y MAQ-9625 uno que acaba hoy: la baja y la eliminación
    ' de MAQ-9624 se niegan; MAQ-9626, sin plan, se elimina.
    <Fact>
    Public Sub CentroConPlanEnCursoNoSeDaDeBajaNiSeElimina()
        AbreEmpresaDemo()
        Dim claves As String() = {"MAQ-9624", "MAQ-9625", "MAQ-9626"}
        Sql("DELETE FROM planea_produccion WHERE maquina IN ('MAQ-9624', 'MAQ-9625')")
        For Each clave As String In claves
            Sql("DELETE FROM maquinas WHERE clave = @p0", clave)
            Sql("INSERT INTO maquinas (clave, nombre, consumo_kw, precio_kw, linea, estado) VALUES (@p0, 'PRENSA PLAN', 0, 0, 0, 0)", clave)
        Next
        ' Dates are written as yyyy/MM/dd text; MAQ-9624's plan runs from yesterday to tomorrow,
        ' so it is in progress today.
        Sql("INSERT INTO planea_produccion (padre, codigo, seccion, orden, maquina, finicial, ffinal) VALUES ('0', 'O9624', 1, 9624, 'MAQ-9624', @p0, @p1)", Date.Today.AddDays(-1).ToString("yyyy/MM/dd"), Date.Today.AddDays(1).ToString("yyyy/MM/dd"))
        ' MAQ-9625's plan starts and ends today and the centre is never acted on; it only has to
        ' remain at the end.
        Sql("INSERT INTO planea_produccion (padre, codigo, seccion, orden, maquina, finicial, ffinal) VALUES ('0', 'O9625', 1, 9625, 'MAQ-9625', @p0, @p0)", Date.Today.ToString("yyyy/MM/dd"))
        Dim frm As New FrmIng02
        Dim avisos As New List(Of String)
        Dim rejilla As DataGridView = CType(Campo(frm, "DgvMaquinas"), DataGridView)
        Using ContestaSi(avisos)
            frm.Show()
            For Each clave As String In {"MAQ-9624", "MAQ-9626"}
                rejilla.CurrentCell = rejilla.Rows.Cast(Of DataGridViewRow).First(Function(r) r.Cells(0).Value.ToString.Trim = clave).Cells(0)
                ' MAQ-9624 gets both actions, each refused; MAQ-9626, with no plan, is only
                ' deleted.
                If clave = "MAQ-9624" Then Llama(frm, "tsbBaja_Click", frm, EventArgs.Empty)
                Llama(frm, "tstElimina_Click", frm, EventArgs.Empty)
            Next
        End Using
        frm.Hide()
        Dim quedan As DataTable = Sql("SELECT clave, estado FROM maquinas WHERE clave IN ('MAQ-9624', 'MAQ-9625', 'MAQ-9626') ORDER BY clave")
        Sql("DELETE FROM planea_produccion WHERE maquina IN ('MAQ-9624', 'MAQ-9625')")
        Sql("DELETE FROM maquinas WHERE clave IN ('MAQ-9624', 'MAQ-9625', 'MAQ-9626')")
        ' MAQ-9626 is gone and the two centres with plans remain with estado 0.
        Assert.Equal({"MAQ-9624=0", "MAQ-9625=0"}, quedan.Rows.Cast(Of DataRow).Select(Function(r) r(0).ToString.Trim & "=" & CInt(r(1))).ToArray)
        Assert.Contains("No se puede dar de baja este centro de trabajo, ya que tiene producción asignada", avisos)
        Assert.Contains("No se puede eliminar el centro de trabajo, ya que tiene producción asignada", avisos)
    End Sub

    <Fact>
    Public Sub GraficoDeLaEstructuraMuestraLaRaizConSuProcesoYSusComponentes()
        AbreEmpresaDemo()
        SiembraEstructura()
        ' Sin Dispose: el HandleDestroyed de la forma llama a Dispose y bajo Mono se repite sin fin.
        Dim frm As New FrmIng14
        frm.Gcodigo = "PT9603"
        ' Set before the load to match the seeded structure, as the earlier tree test does with
        ' id_molde 77.
        OdbConnection.GCampo1 = "1"
        OdbConnection.GCampo3 = "9603"
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            Llama(frm, "FrmIng14_Load", frm, EventArgs.Empty)
        End Using
        Dim arbol As AdvancedDataGridView.TreeGridView = CType(Campo(frm, "TreeGridView1"), AdvancedDataGridView.TreeGridView)
        frm.Hide()
        BorraSiembra()
        Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Dim raiz As AdvancedDataGridView.TreeGridNode = arbol.Nodes(0)
        Assert.Equal("PT9603", raiz.Cells(0).Value)
        ' Cell 3 of the root shows the process name from procesos, not the key P96.
        Assert.Equal("PROCESO 96", raiz.Cells(3).Value)
        ' El componente MP9604 entra 2 veces por pieza.
        Assert.Equal("MP9604", raiz.Nodes(0).Cells(0).Value)
        Assert.Equal("MATERIA SIMULADA", raiz.Nodes(0).Cells(1).Value)
        ' Cell 2 holds the component's quantity per piece.
        Assert.Equal(2D, CDec(raiz.Nodes(0).Cells(2).Value))
    End Sub

    <Fact>
    Public Sub AlAbrirLaEmpresaTomaLosDecimalesDeUnidadesDeSuConfiguracion()
        AbreEmpresaDemo()
        ' Keeps the current value of configuration ident 26, type 120, so the Finally block can
        ' restore it or remove a row this test created.
        Dim fila As DataTable = Sql("SELECT valor FROM tblconfiguraciontk WHERE ident = 26 AND ctipodoc = 120")
        If fila.Rows.Count = 0 Then Sql("INSERT INTO tblconfiguraciontk (ident, valor, descrip, validar, ctipodoc) VALUES (26, 0, 'Decimales', 0, 120)")
        Sql("UPDATE tblconfiguraciontk SET valor = 3 WHERE ident = 26 AND ctipodoc = 120")
        ' Cleared to 0 so the final 3 can only come from reading the configuration.
        OdbConnection.iDecimalesUnidades = 0
        OdbConnection.sBaseDatos = "CompacWAdmin"
        ' Como al entrar al programa: sin empresa abierta no se cierra la anterior (ni el SDK del anfitrión).
        Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.PRutaEmpresa = ""
        Dim empresas As New FrmGen001_Empresas
        Try
            empresas.Show()
            ' Opening the company through SeleccionaEmpresa must set iDecimalesUnidades to the
            ' configured 3.
            Llama(empresas, "SeleccionaEmpresa")
        Finally
            If fila.Rows.Count = 0 Then Sql("DELETE FROM tblconfiguraciontk WHERE ident = 26 AND ctipodoc = 120") Else Sql("UPDATE tblconfiguraciontk SET valor = @p0 WHERE ident = 26 AND ctipodoc = 120", fila.Rows(0)(0))
            ' Reopens the demo company so later tests start from it.
            AbreEmpresaDemo()
        End Try
        Assert.Equal(3, OdbConnection.iDecimalesUnidades)
        ' Reset only after the assertion passes.
        OdbConnection.iDecimalesUnidades = 0
    End Sub

End Class
