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

End Class
