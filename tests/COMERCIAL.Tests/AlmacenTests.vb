Imports System.Reflection
Imports Xunit

' Almacén: reglas de las formas de distribución de inventario.
Public Class AlmacenTests
    ' FrmAlm07 habilita sus partes por el menú ya ajustado a los permisos del usuario: una opción
    ' deshabilitada niega el acceso (1), una habilitada o ausente lo deja (0).
    <Fact>
    Public Sub AccesoFrmSigueAlMenuDelUsuario()
        Dim principal = COMERCIAL.My.MyProject.Forms.FrmPrincipal
        Dim opcion As ToolStripMenuItem = Nothing
        For Each grupo As ToolStripMenuItem In principal.tsmPrincipal.Items
            For Each item As ToolStripItem In grupo.DropDownItems
                If item.Name = "M40010" Then opcion = CType(item, ToolStripMenuItem)
            Next
        Next
        Dim frm As New COMERCIAL.FrmAlm07
        Dim acceso = GetType(COMERCIAL.FrmAlm07).GetMethod("gFun_AccesoFrm", BindingFlags.Instance Or BindingFlags.NonPublic)
        opcion.Enabled = False
        Assert.Equal(1, acceso.Invoke(frm, New Object() {opcion.Text}))
        opcion.Enabled = True
        Assert.Equal(0, acceso.Invoke(frm, New Object() {opcion.Text}))
        Assert.Equal(0, acceso.Invoke(frm, New Object() {"Distribución de Rendimientos"}))
    End Sub

    ' FrmGen01: el lote se crea con las unidades capturadas y una segunda carga las reemplaza.
    <Fact>
    Public Sub CargaDeInventarioPorLoteCreaYActualizaElLote()
        AbreEmpresaDemo()
        COMERCIAL.ClsFuncionesTK.ConsultaParametros("DELETE FROM acumuladolotestk WHERE lote = @p0", "LT-GEN01")
        Using frm As New COMERCIAL.FrmGen01
            frm.Show()
            frm.txtCodigo.Text = "MP001"
            frm.cmbAlmacen.SelectedIndex = 1
            frm.txtLote.Text = "LT-GEN01"
            frm.txtCantidad.Text = "25"
            Assert.True(frm.Guardar())
            frm.txtCantidad.Text = "30"
            Assert.True(frm.Guardar())
            frm.txtCodigo.Text = "NOEXISTE"
            Assert.False(frm.Guardar())
            Assert.Equal("No existe el producto", frm.LblInfo.Text)
        End Using
        Dim dt = COMERCIAL.ClsFuncionesTK.ConsultaParametros("SELECT Cidprodu01, Cunidades, Cidalmacen FROM acumuladolotestk WHERE lote = @p0", "LT-GEN01")
        Assert.Equal(1, dt.Rows.Count)
        Assert.Equal(2D, CDec(dt.Rows(0)(0)))
        Assert.Equal(30D, CDec(dt.Rows(0)(1)))
        Assert.Equal(2D, CDec(dt.Rows(0)(2)))
    End Sub

    ' FrmAlm06: su InitializeComponent arma los grids y su Load llena los almacenes de la materia prima.
    <Fact>
    Public Sub DistribucionSalidasAbreConLosAlmacenesDeLaEmpresa()
        AbreEmpresaDemo()
        Using frm As New COMERCIAL.FrmAlm06
            frm.Show()
            Assert.Equal(2, frm.cAlmacen.Items.Count)
            Assert.Equal(13, frm.DgvEntradas.Columns.Count)
            Assert.Equal("Salida", OdbConnection.tipoMovimiento)
        End Using
    End Sub
    ' Trabajo: FrmAmp05 Sustitutos múltiples, desde el menú. F3 elige el producto PT001; cada código que
    ' se escribe en la celda llena su renglón al terminar la edición y abre otro, uno repetido se rechaza
    ' con su aviso, y Guardar deja los sustitutos en sustitucionmulti y vuelve a llenar el grid con su idmulti.
    <Fact>
    Public Sub SustitutosMultiplesSeGuardanEnSustitucionmulti()
        AbreEmpresaDemo()
        Sql("DELETE FROM sustitucionmulti WHERE idprodp = @p0", 1)
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of COMERCIAL.FrmAmp05)("M40007", avisos, Sub(frm)
                Using EligeEnBusqueda("PT001", avisos)
                    Llama(frm, "cmdF3P_Click", frm, EventArgs.Empty)
                End Using
                Assert.True(frm.DgvPedidos.RowCount = 1, String.Join(" | ", avisos))
                For Each codigo In {"MP001", "MP001", "MP002"}
                    Dim renglon As Integer = frm.DgvPedidos.RowCount - 1
                    frm.DgvPedidos.CurrentCell = frm.DgvPedidos.Item(0, renglon)
                    Llama(frm, "DgvPedidos_CellClick", frm.DgvPedidos, New DataGridViewCellEventArgs(0, renglon))
                    frm.DgvPedidos.Item(0, renglon).Value = codigo
                    Llama(frm, "DgvPedidos_CellEndEdit", frm.DgvPedidos, New DataGridViewCellEventArgs(0, renglon))
                    If renglon = 1 AndAlso codigo = "MP001" Then Assert.Equal("El código ya está dentro de la colección!!!", frm.LblInfo.Text)
                Next
                Assert.Equal({"MP001|MATERIA PRIMA UNO", "MP002|MATERIA PRIMA DOS", "|"}, frm.DgvPedidos.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & r.Cells(1).Value).ToArray)
                Llama(frm, "tsbGuardar_Click", Nothing, EventArgs.Empty)
                Assert.Equal("La transacción se realizo de forma correcta", frm.LblInfo.Text)
                Dim dt = Sql("SELECT idprodh, idmulti FROM sustitucionmulti WHERE idprodp = @p0 ORDER BY idprodh", 1)
                Assert.Equal({2D, 3D}, dt.Rows.Cast(Of DataRow).Select(Function(f) CDec(f(0))).ToArray)
                Assert.Equal(3, frm.DgvPedidos.Rows.Count)
                ' desplegar no ordena su consulta: el renglón de MP001 se busca por su código.
                Assert.Equal(dt.Rows(0)(1).ToString, frm.DgvPedidos.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "MP001").Cells(3).Value)
                frm.txtCodigoP.Text = ""
            End Sub)
            Assert.Empty(avisos)
        Finally
            Sql("DELETE FROM sustitucionmulti WHERE idprodp = @p0", 1)
        End Try
    End Sub
    ' Trabajo: FrmAmp04 Autorizar excedentes. La orden 9401 (liberada, seguimiento 21) se elige con
    ' F3, luego su producto; se autoriza la primera materia prima y Guardar deja bautor en
    ' planea_produccion, renglón por renglón (serie 1). Antes, en la misma sesión, la búsqueda F3 ya
    ' sirvió a la orden de Movimientos en automático (una tabla de más columnas).
    <Fact>
    Public Sub AutorizacionDeExcedentesGuardaBautor()
        AbreEmpresaDemo()
        SiembraOrdenAutomatica()
        Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9401)
        Sql("DELETE FROM seguimiento WHERE cfolio = @p0", 9401)
        For Each renglon In {New Object() {"0", "PT001", 1, 1}, New Object() {"PT001", "MP001", 2, 3}, New Object() {"PT001", "MP002", 3, 3}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, seccion, serie, totalprod, producir, salida_act, bautor, cancel_vir, bcierrecos, molde) " &
                "VALUES (@p0, '', 'OP', '', @p1, @p2, @p3, @p4, '1', 10, 10, 0, 0, 0, 0, '')", 9401, renglon(0), renglon(1), renglon(2), renglon(3))
        Next
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (9401, 21, 'OP', '')")
        Dim avisos As New List(Of String), autorizada As String = ""
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        Try
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9440"
            EnCulturaMx(Sub() EnLaOpcion(Of COMERCIAL.FrmAlm05)("M40008", avisos, Sub(frm)
                Espera(Function() Not frm.bkwMovAlmacen.IsBusy)
                Using EligeEnBusqueda("9440->OP", avisos)
                    Llama(frm, "btnOrdProd_Click", frm, EventArgs.Empty)
                End Using
                Assert.True(frm.txtOrdProd.Text = "9440->OP", String.Join(" | ", avisos))
            End Sub))
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
            Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAmp04
                frm.Show()
                Espera(Function() Not frm.BackgroundWorker1.IsBusy AndAlso frm.tstGuardar.Enabled)
                Using EligeEnBusqueda("9401->OP", avisos)
                    Llama(frm, "BtnOrden_Click", frm, EventArgs.Empty)
                End Using
                Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                frm.cmbProductos.SelectedIndex = -1
                frm.cmbProductos.SelectedIndex = 0
                Llama(frm, "cmbProductos_SelectionChangeCommitted", frm, EventArgs.Empty)
                Assert.True(frm.dgvAutoMP.RowCount = 2, String.Join(" | ", avisos))
                frm.dgvAutoMP.Item("bautor", 0).Value = True
                autorizada = CStr(frm.dgvAutoMP.Item("codigo", 0).Value).Trim
                ' El primer intento borra la clave (tiempo de autorización vencido); el segundo la toma.
                frm.tstGuardar.PerformClick()
                Assert.Equal("Contraseña incorrecta", frm.lblMensajes.Text)
                frm.mskAcceso.Text = "admin"
                frm.tstGuardar.PerformClick()
                Espera(Function() Not frm.BackgroundWorker2.IsBusy AndAlso frm.tstGuardar.Enabled)
                Assert.Equal("Proceso terminado... Puede continuar", frm.lblMensajes.Text & String.Join(" | ", avisos))
            End Using
            Dim dt = Sql("SELECT codigo FROM planea_produccion WHERE orden = @p0 AND bautor = 1", 9401)
            Assert.Equal({autorizada}, dt.Rows.Cast(Of DataRow).Select(Function(f) f(0).ToString.Trim).ToArray)
        Finally
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
            BorraOrdenAutomatica()
            Sql("DELETE FROM planea_produccion WHERE orden = @p0", 9401)
            Sql("DELETE FROM seguimiento WHERE cfolio = @p0", 9401)
        End Try
    End Sub

    ' FrmAmp01 (no se arma en Mono: instancia sin diseño con sus controles), salida con otra fecha
    ' (verificaFechaExistencias): el componente MP001, de nombre TUBO 1/2', se consulta sin aviso de
    ' error y la lista de componentes se limpia.
    <Fact>
    Public Sub SalidaDeMateriaPrimaConOtraFechaAceptaUnApostrofoEnElProducto()
        AbreEmpresaDemo()
        Dim frm As COMERCIAL.FrmAmp01 = SinDiseno(Of COMERCIAL.FrmAmp01)()
        Asigna(frm, "iclsDevuelveDts", New COMERCIAL.CLSdevuelveDts)
        Asigna(frm, "sMovimiento", "Salida")
        For Each nombre In {"TxtFecha", "dtpfechaMov", "TxtCodigo", "txtCant", "txtDescComp", "txtSeriePla", "DgvComponente", "DgvEntradas"}
            Dim p As PropertyInfo = GetType(COMERCIAL.FrmAmp01).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
            p.SetValue(frm, Activator.CreateInstance(p.PropertyType))
        Next
        Dim grid As DataGridView = CType(Campo(frm, "DgvComponente"), DataGridView)
        grid.AllowUserToAddRows = False
        For c As Integer = 1 To 14
            grid.Columns.Add("c" & c, "")
        Next
        grid.Rows.Add("MP001", "TUBO 1/2'", "1", "PZA", "1", "0", "0", "", "", "N/A", "MP001", "", "", "")
        Dim avisos As New List(Of String)
        Using CierraAvisos(avisos)
            Llama(frm, "verificaFechaExistencias")
        End Using
        Assert.True(avisos.Count = 0 AndAlso grid.Rows.Count = 0, String.Join(" | ", avisos))
    End Sub
    ' FrmAmp01 (sin diseño), Planeación (seguimiento general) de la orden 9730->OP: PT001 lleva el
    ' subensamble MP001 (comp_mt 2, subgrupo 11), y este a MP002 (padre SE9730, grupo 11); el árbol
    ' baja por el subensamble hasta MP002.
    <Fact>
    Public Sub SeguimientoGeneralBajaPorElSubensamble()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM planea_produccion WHERE orden = 9730")
                        Sql("DELETE FROM estruc_producto WHERE codigo IN ('E9730', 'SE9730', 'E9731', 'MP9730')")
                    End Sub
        borra()
        Try
            Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, rh, comp_mt, cantidad) VALUES " &
                "('0', 'E9730', 'PT001', 1, 0, 1, 1), ('E9730', 'SE9730', 'MP001', 2, 0, 2, 2), ('0', 'E9731', 'MP001', 2, 0, 1, 1), ('E9731', 'MP9730', 'MP002', 3, 0, 3, 1.5)")
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, cantidad, totalprod, salida_act, ent_prod, grupo, subgrupo) VALUES " &
                "(9730, '', 'OP', '', '0', 'E9730', 1, 4, 4, 0, 0, 0, 1), (9730, '', 'OP', '', 'E9730', 'SE9730', 2, 8, 8, 2.5, 0, 1, 11), " &
                "(9730, '', 'OP', '', 'SE9730', 'MP9730', 3, 12, 12, 0, 0, 11, 0)")
            Dim frm As COMERCIAL.FrmAmp01 = SinDiseno(Of COMERCIAL.FrmAmp01)()
            Asigna(frm, "iclsDevuelveDts", New COMERCIAL.CLSdevuelveDts)
            For Each nombre In {"TreeGridView1", "pnlSeguimiento", "CmbOrdPro"}
                Dim p As PropertyInfo = GetType(COMERCIAL.FrmAmp01).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                p.SetValue(frm, Activator.CreateInstance(p.PropertyType))
            Next
            frm.TreeGridView1.AllowUserToAddRows = False
            frm.TreeGridView1.Columns.Add(New AdvancedDataGridView.TreeGridColumn)
            For c As Integer = 1 To 4
                frm.TreeGridView1.Columns.Add("c" & c, "")
            Next
            frm.CmbOrdPro.Text = "9730->OP"
            Llama(frm, "seguimiento", New Button With {.Text = ">>"}, "General")
            Assert.Equal({"PRODUCTO TERMINADO UNO", "MATERIA PRIMA UNO", "MATERIA PRIMA DOS"}, frm.TreeGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells(1).Value)).ToArray)
        Finally
            borra()
        End Try
    End Sub
    ' FrmAmp01 (sin diseño), capas múltiples de una entrada (devolución), en la rejilla que espera
    ' dgvCapaMulti_CellEndEdit (cantidad en la columna 10, lo permitido en cDevueltoM): una cantidad
    ' dentro de lo permitido (2 de 5) se queda como se escribió, no la disponible (8).
    <Fact>
    Public Sub DevolucionEnCapasMultiplesConservaLaCantidadEscrita()
        Dim frm As COMERCIAL.FrmAmp01 = SinDiseno(Of COMERCIAL.FrmAmp01)()
        Asigna(frm, "sMovimiento", "Entrada")
        GetType(COMERCIAL.FrmAmp01).GetProperty("dgvCapaMulti", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, New DataGridView With {.AllowUserToAddRows = False})
        For Each nombre In {"cSerieM", "cPedimentoM", "cFechaM", "cLoteM", "cFabricacionM", "cCaducidadM", "cDisponibleM", "cDevueltoM", "cIdCapaM", "cFolioM", "cCantidadM"}
            frm.dgvCapaMulti.Columns.Add(nombre, "")
        Next
        frm.dgvCapaMulti.Rows.Add("", "", "", "L1", "", "", "8", "5", "1", "", "2")
        frm.dgvCapaMulti.CurrentCell = frm.dgvCapaMulti.Item(10, 0)
        Llama(frm, "dgvCapaMulti_CellEndEdit", frm.dgvCapaMulti, New DataGridViewCellEventArgs(10, 0))
        Assert.Equal(2.0, CDbl(frm.dgvCapaMulti.Item("cCantidadM", 0).Value))
    End Sub

    ' Trabajo: FrmAmp03 Sustitución de mezclas. La clave de la orden es orden + folio + "->" + tipodoc,
    ' con folio vacío o con la letra de la empresa (E01-…, que Val leía como exponente): la orden elegida
    ' con F3 o tecleada carga su estado, su producto terminado y sus mezclas (sección 4), también sobre otra ya cargada
    ' con más mezclas y la última elegida.
    <Fact>
    Public Sub SustitucionDeMezclasCargaLaOrdenPorSuClave()
        AbreEmpresaDemo()
        Dim avisos As New List(Of String)
        Try
            For Each orden In {New Object() {9403, ""}, New Object() {9404, "E01-0000000004"}}
                Sql("DELETE FROM planea_produccion WHERE orden=@p0", orden(0))
                Sql("DELETE FROM seguimiento WHERE cfolio=@p0", orden(0))
                For Each renglon In {New Object() {"0", "PT001", 1, 1}, New Object() {"PT001", "MP001", 2, 4}, New Object() {"PT001", "MP002", 3, 4}}
                    Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, idprodu01b, seccion, sufijo, cantidad, salida_act, mrp) " &
                        "VALUES (@p0, @p1, 'OP', '', @p2, @p3, @p4, @p4, @p5, 1, 5, 0, 0)", orden(0), orden(1), renglon(0), renglon(1), renglon(2), renglon(3))
                Next
                Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (@p0, 21, 'OP', '')", orden(0))
            Next
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, idprodu01b, seccion, sufijo) VALUES (9403, '', 'OP', '', 'PT001', 'MZ9403', 1, 1, 4, 1)")
            ' La segunda orden se carga sobre la primera, en la misma pantalla.
            For Each conF3 In {True, False}
                Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAmp03
                    frm.Show()
                    Espera(Function() Not frm.BackgroundWorker1.IsBusy AndAlso frm.tstSustituir.Enabled)
                    For Each clave In {"9403->OP", "9404E01-0000000004->OP"}
                        If conF3 Then
                            Using EligeEnBusqueda(clave, avisos)
                                Llama(frm, "cmdF3Produccion_Click", frm, EventArgs.Empty)
                            End Using
                        Else
                            frm.txtCProduccion.Text = clave
                            Llama(frm, "txtCProduccion_LostFocus", frm, EventArgs.Empty)
                        End If
                        Assert.True(avisos.Count = 0 AndAlso frm.dgvComponentes.RowCount = 1 AndAlso frm.dgvMezclas.RowCount = If(clave = "9403->OP", 3, 2), clave & ": " & String.Join(" | ", avisos))
                        Assert.Equal("EN PRODUCCION", frm.lblEstado.Text)
                        Assert.Equal("MP001", CStr(frm.dgvMezclas.Item("codigoM", 0).Value).Trim)
                        frm.dgvMezclas.CurrentCell = frm.dgvMezclas.Item("codigoM", frm.dgvMezclas.RowCount - 1)
                        ' Sin mezclas sustitutas en cat_sustitutos no hay nada que sustituir.
                        frm.tstSustituir.PerformClick()
                        Assert.Equal("No cuenta con mezclas sustitutas", frm.lblMensajes.Text)
                    Next
                End Using
            Next
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            Sql("DELETE FROM planea_produccion WHERE orden IN (9403, 9404)")
            Sql("DELETE FROM seguimiento WHERE cfolio IN (9403, 9404)")
        End Try
    End Sub

    ' Trabajo: FrmAmp03 Sustituir, desde el menú. La mezcla MZ9405 (unidad 1) de la orden 9405D01-… (letra D) tiene por
    ' sustitutas MZ9406 y MZ9407 (cat_sustitutos, factor 1), cada una con su estructura óptima en kilos
    ' (unidad 2): al sustituir, la mezcla vieja y su hijo salen de planea_produccion y entran la mezcla
    ' nueva (cantidad 5 + merma 5 %, sección 4 y la unidad de su estructura) y sus hijos; la orden la
    ' muestra como su mezcla y se puede volver a sustituir. Un clic en su otra mezcla MZ9409 (sustituta MZ9407) lista
    ' las sustitutas de ésta, y tras sustituir cada mezcla sale una vez.
    <Fact>
    Public Sub SustitucionDeMezclasCambiaLaMezclaDeLaOrden()
        AbreEmpresaDemo()
        Dim avisos As New List(Of String)
        ' Los hijos de la mezcla entran en el orden (no fijo) de su consulta a estruc_producto: se leen por sección y código.
        Dim plan = Function() Sql("SELECT padre, codigo, idprodu01, seccion, unidad, cantidad FROM planea_produccion WHERE orden = 9405 ORDER BY seccion, codigo").Rows.Cast(Of DataRow).
                       Select(Function(f) String.Join(" ", f.ItemArray.Select(Function(v) If(TypeOf v Is Decimal, CDec(v).ToString("0.##", Globalization.CultureInfo.InvariantCulture), CStr(v).Trim)))).ToArray
        Dim sustitutas = Function(frm As COMERCIAL.FrmAmp03) String.Join(",", frm.dgvMezclasS.Rows.Cast(Of DataGridViewRow).Select(Function(f) CStr(f.Cells("codigoMzS").Value).Trim).OrderBy(Function(c) c))
        Dim sustituye = Sub(frm As COMERCIAL.FrmAmp03, codigo As String)
                            Dim sustituta = frm.dgvMezclasS.Rows.Cast(Of DataGridViewRow).First(Function(f) CStr(f.Cells("codigoMzS").Value).Trim = codigo)
                            frm.dgvMezclasS.CurrentCell = sustituta.Cells("codigoMzS")
                            sustituta.Selected = True
                            frm.tstSustituir.PerformClick()
                            Espera(Function() Not frm.BackgroundWorker2.IsBusy AndAlso frm.tstSustituir.Enabled)
                            Assert.True(frm.lblMensajes.Text = "Proceso terminado... Puede continuar", frm.lblMensajes.Text & ": " & String.Join(" | ", avisos))
                            Assert.Equal(codigo, CStr(frm.dgvMezclas.Item("codigoM", 0).Value).Trim)
                        End Sub
        Try
            BorraOrdenMezcla()
            For Each renglon In {New Object() {"0", "PT001", 1, 1}, New Object() {"PT001", "MZ9405", 9405, 4}, New Object() {"MZ9405", "MP002", 3, 3}, New Object() {"PT001", "MZ9409", 9409, 4}}
                Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, idprodu01b, seccion, unidad, sufijo, cantidad, proceso, salida_act, mrp, cidmovim01, serie, cfechaex01, finicial, ffinal) " &
                    "VALUES (9405, 'D01-000000001', 'OP', '', @p0, @p1, @p2, @p2, @p3, '1', 1, 5, 'SMZ', 0, 0, 0, '', '20261231', '2026/12/01', '2026/12/02')", renglon(0), renglon(1), renglon(2), renglon(3))
            Next
            Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (9405, 21, 'OP', '')")
            ' La mezcla con su fecha (CFECCOSEX1), que el anfitrión siempre llena.
            Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO, CFECCOSEX1) VALUES (9405, 'MZ9405', 'MEZCLA UNO', '20261231'), (9406, 'MZ9406', 'MEZCLA DOS', '20261231'), (9407, 'MZ9407', 'MEZCLA TRES', '20261231'), (9409, 'MZ9409', 'MEZCLA CUATRO', '20261231')")
            Sql("INSERT INTO procesos (clave, nombre, merma) VALUES ('SMZ', 'SUSTITUCION DE MEZCLA', 0.05)")
            Sql("INSERT INTO cat_sustitutos (cidprodu01, cidprodu02, cidprodu03, factor) VALUES (1, 9405, 9406, 1), (1, 9405, 9407, 1), (1, 9409, 9407, 1)")
            For Each renglon In {New Object() {"0", "MZ-9406", 9406, 1, 1}, New Object() {"MZ-9406", "MP001", 2, 3, 0.6}, New Object() {"MZ-9406", "MP002", 3, 3, 0.4},
                                 New Object() {"0", "MZ-9407", 9407, 1, 1}, New Object() {"MZ-9407", "MP001", 2, 3, 0.8}, New Object() {"MZ-9407", "MP002", 3, 3, 0.2}}
                Sql("INSERT INTO estruc_producto (padre, codigo, producto, idprodu01, id_molde, nombre, lineas, rh, comp_mt, unidad, cantidad, proceso, n_optimo, peso_u, peso_c, rango) " &
                    "VALUES (@p0, @p1, @p1, @p2, 0, @p1, 0, 0, @p3, '2', @p4, 'SMZ', 1, 0, 0, 0)", renglon(0), renglon(1), renglon(2), renglon(3), renglon(4))
            Next
            EnLaOpcion(Of COMERCIAL.FrmAmp03)("M40006", avisos, Sub(frm)
                Espera(Function() Not frm.BackgroundWorker1.IsBusy AndAlso frm.tstSustituir.Enabled)
                frm.txtCProduccion.Text = "9405D01-000000001->OP"
                Llama(frm, "txtCProduccion_LostFocus", frm, EventArgs.Empty)
                frm.dgvMezclas.CurrentCell = frm.dgvMezclas.Item("codigoM", 1)
                Assert.Equal("MZ9407,MZ9409", sustitutas(frm))
                frm.dgvMezclas.CurrentCell = frm.dgvMezclas.Item("codigoM", 0)
                Assert.Equal("MZ9405,MZ9406,MZ9407", sustitutas(frm))
                sustituye(frm, "MZ9406")
                Assert.Equal({"0 PT001 1 1 1 5", "MZ-9406 MP001 2 3 2 3.15", "MZ-9406 MP002 3 3 2 2.1", "PT001 MZ-9406 9406 4 2 5.25", "PT001 MZ9409 9409 4 1 5"}, plan())
                Assert.Equal("MZ9405,MZ9406,MZ9407", sustitutas(frm))
                sustituye(frm, "MZ9407")
            End Sub)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal({"0 PT001 1 1 1 5", "MZ-9407 MP001 2 3 2 4.2", "MZ-9407 MP002 3 3 2 1.05", "PT001 MZ-9407 9407 4 2 5.25", "PT001 MZ9409 9409 4 1 5"}, plan())
        Finally
            BorraOrdenMezcla()
        End Try
    End Sub

    Private Shared Sub BorraOrdenMezcla()
        Sql("DELETE FROM planea_produccion WHERE orden = 9405")
        Sql("DELETE FROM seguimiento WHERE cfolio = 9405")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9405, 9406, 9407, 9409)")
        Sql("DELETE FROM procesos WHERE clave = 'SMZ'")
        Sql("DELETE FROM cat_sustitutos WHERE cidprodu02 IN (9405, 9409)")
        Sql("DELETE FROM estruc_producto WHERE codigo IN ('MZ-9406', 'MZ-9407') OR padre IN ('MZ-9406', 'MZ-9407')")
    End Sub

    ' Una orden 9402 liberada (seguimiento 21) con un producto terminado y dos materias primas: MP001
    ' tiene por sustitutos MP002 y MP9402, MP002 tiene a MP001 (cat_sustitutos); su folio K01 no lleva
    ' serie ni la letra de la empresa, y su clave lleva el tipo de documento de la orden (OP).
    Private Shared Sub SiembraOrdenSustitucion(orden As Integer)
        BorraOrdenSustitucion(orden)
        For Each renglon In {New Object() {"0", "PT001", 1, 1, "PRODUCTO TERMINADO UNO"}, New Object() {"PT001", "MP001", 2, 3, "MATERIA PRIMA UNO"}, New Object() {"PT001", "MP002", 3, 3, "MATERIA PRIMA DOS"}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, idprodu01b, seccion, sufijo, cnombrep01, cantidad, reservado, salida_act, bcierrecos) " &
                "VALUES (@p0, 'K01', 'OP', '', @p1, @p2, @p3, @p3, @p4, 1, @p5, 5, 0, 0, 0)", orden, renglon(0), renglon(1), renglon(2), renglon(3), renglon(4))
        Next
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (@p0, 21, 'OP', '')", orden)
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9402, 'MP9402', 'MATERIA PRIMA SUSTITUTA')")
        Sql("INSERT INTO cat_sustitutos (cidprodu01, cidprodu02, cidprodu03, factor) VALUES (1, 2, 3, 1), (1, 2, 9402, 1), (1, 3, 2, 1)")
    End Sub

    Private Shared Sub BorraOrdenSustitucion(orden As Integer)
        Sql("DELETE FROM planea_produccion WHERE orden=@p0", orden)
        Sql("DELETE FROM seguimiento WHERE cfolio=@p0 AND tipodoc='OP'", orden)
        Sql("DELETE FROM cat_sustitutos WHERE cidprodu01=1 AND cidprodu02 IN (2, 3) AND cidprodu03 IN (2, 3, 9402)")
        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9402, 9408, 9409)")
    End Sub

    ' Trabajo: FrmAmp02 Sustituir, desde el menú (abre dentro de la pantalla). La orden se carga por su clave; cada materia prima que
    ' se elige lista sus sustitutos; al sustituir MP001 por MP9402 planea_produccion queda con el producto
    ' nuevo sin aviso de error, y la otra materia prima vuelve a listar los suyos. En la orden 9408, con las mezclas
    ' MZ9408 (MP001) y MZ9409 (MP002), de 2.5, MP001 se sustituye igual; la rejilla de mezclas se ve en la forma y al
    ' elegir la segunda ofrece MP002, que también se sustituye; una sustitución que falla (su renglón ya no está) no dice que terminó.
    <Fact>
    Public Sub SustitucionDeMateriaPrimaCambiaElProductoDeLaOrden()
        AbreEmpresaDemo()
        BorraOrdenSustitucion(9408)
        SiembraOrdenSustitucion(9402)
        For Each renglon In {New Object() {"0", "PT001", 1, 1}, New Object() {"PT001", "MZ9408", 9408, 4}, New Object() {"MZ9408", "MP001", 2, 3}, New Object() {"PT001", "MZ9409", 9409, 4}, New Object() {"MZ9409", "MP002", 3, 3}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, idprodu01b, seccion, sufijo, cnombrep01, cantidad, reservado, salida_act, bcierrecos) " &
                "VALUES (9408, 'K01', 'OP', '', @p0, @p1, @p2, @p2, @p3, 1, @p1, 2.5, 0, 0, 0)", renglon(0), renglon(1), renglon(2), renglon(3))
        Next
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie) VALUES (9408, 21, 'OP', '')")
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9408, 'MZ9408', 'MEZCLA 9408'), (9409, 'MZ9409', 'MEZCLA 9409')")
        Dim avisos As New List(Of String)
        Dim elige = Sub(grid As DataGridView, columna As String, codigo As String) grid.CurrentCell = grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(columna).Value).Trim = codigo).Cells(columna)
        Dim codigos = Function(grid As DataGridView, columna As String) String.Join(",", grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(columna).Value).Trim).OrderBy(Function(c) c))
        Dim sustituye = Sub(frm As COMERCIAL.FrmAmp02, mp As String, sustituto As String)
                            elige(frm.dgvMP, "codigoMP", mp)
                            elige(frm.dgvMPS, "codigoMPS", sustituto)
                            frm.tstSustituir.PerformClick()
                            Espera(Function() Not frm.BackgroundWorker2.IsBusy AndAlso Not frm.lblMensajes.Text.StartsWith("Espere"))
                        End Sub
        Try
            EnLaOpcion(Of COMERCIAL.FrmAmp02)("M40004", avisos, Sub(frm)
                ' Abre a su tamaño, como las demás pantallas: no crece hasta los paneles que el diseño deja en x 2890.
                Assert.True(frm.Width < 2560 AndAlso frm.dgvMPS.Right < frm.ClientSize.Width, frm.Width & " px")
                frm.txtCProduccion.Text = "9402K01->OP"
                Llama(frm, "txtCProduccion_LostFocus", frm, EventArgs.Empty)
                elige(frm.dgvMP, "codigoMP", "MP002")
                Assert.Equal("MP001,MP002", codigos(frm.dgvMPS, "codigoMPS"))
                elige(frm.dgvMP, "codigoMP", "MP001")
                Assert.Equal("MP001,MP002,MP9402", codigos(frm.dgvMPS, "codigoMPS"))
                sustituye(frm, "MP001", "MP9402")
                Assert.True(frm.lblMensajes.Text = "Proceso terminado... Puede continuar", frm.lblMensajes.Text & ": " & String.Join(" | ", avisos))
                ' RunWorkerCompleted vuelve a cargar la materia prima de la orden.
                Assert.Equal("MP002,MP9402", codigos(frm.dgvMP, "codigoMP"))
                elige(frm.dgvMP, "codigoMP", "MP002")
                Assert.Equal("MP001,MP002", codigos(frm.dgvMPS, "codigoMPS"))
                frm.txtCProduccion.Text = "9408K01->OP"
                Llama(frm, "txtCProduccion_LostFocus", frm, EventArgs.Empty)
                Assert.Equal("MZ9408,MZ9409", codigos(frm.dgvMezclas, "codigoM"))
                Assert.True(frm.dgvMezclas.Visible AndAlso frm.ClientRectangle.Contains(frm.dgvMezclas.Bounds), frm.dgvMezclas.Bounds.ToString)
                sustituye(frm, "MP001", "MP9402")
                Assert.True(frm.lblMensajes.Text = "Proceso terminado... Puede continuar", frm.lblMensajes.Text & ": " & String.Join(" | ", avisos))
                Assert.Equal("MP9402", codigos(frm.dgvMP, "codigoMP"))
                elige(frm.dgvMezclas, "codigoM", "MZ9409")
                Assert.Equal("MP002", codigos(frm.dgvMP, "codigoMP"))
                sustituye(frm, "MP002", "MP001")
                Assert.True(frm.lblMensajes.Text = "Proceso terminado... Puede continuar", frm.lblMensajes.Text & ": " & String.Join(" | ", avisos))
                Assert.Equal("MP001", codigos(frm.dgvMP, "codigoMP"))
                Assert.Empty(avisos)
                Sql("DELETE FROM planea_produccion WHERE orden=9408 AND padre='MZ9409'")
                sustituye(frm, "MP001", "MP002")
                Assert.NotEqual("Proceso terminado... Puede continuar", frm.lblMensajes.Text)
                Assert.Single(avisos)
            End Sub)
            Dim dt = Sql("SELECT orden, codigo, idprodu01, cnombrep01 FROM planea_produccion WHERE orden IN (9402, 9408) AND seccion=3 ORDER BY orden, codigo")
            Assert.Equal({"9402|MP001|9402|MATERIA PRIMA SUSTITUTA", "9402|MP002|3|MATERIA PRIMA DOS", "9408|MP001|9402|MATERIA PRIMA SUSTITUTA"}, dt.Rows.Cast(Of DataRow).Select(Function(f) String.Join("|", f.ItemArray.Select(Function(v) CStr(v).Trim))).ToArray)
        Finally
            BorraOrdenSustitucion(9402)
            BorraOrdenSustitucion(9408)
        End Try
    End Sub

    ' Trabajo: FrmAmp02, F3 de la orden. Entre las órdenes abiertas (seguimiento 21) sale la 9411, cuyo renglón
    ' raíz no tiene padre (NULL); al elegirla se cargan sus materias primas.
    <Fact>
    Public Sub SustitucionDeMateriaPrimaListaLaOrdenSinPadre()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM planea_produccion WHERE orden = 9411")
                        Sql("DELETE FROM seguimiento WHERE cfolio = 9411")
                    End Sub
        borra()
        For Each renglon In {New Object() {"", "PT001", 1, 1}, New Object() {"PT001", "MP001", 2, 3}, New Object() {"PT001", "MP002", 3, 3}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, idprodu01b, seccion, sufijo, cnombrep01, cantidad, reservado, salida_act, bcierrecos) " &
                "VALUES (9411, 'K01', 'OP', '', NULLIF(@p0, ''), @p1, @p2, @p2, @p3, 1, @p1, 1.5, 0, 0, 0)", renglon)
        Next
        Sql("INSERT INTO seguimiento (cfolio, estado, tipodoc, serie, partida) VALUES (9411, 21, 'OP', '', 1)")
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of COMERCIAL.FrmAmp02)("M40004", avisos, Sub(frm)
                Espera(Function() Not frm.BackgroundWorker1.IsBusy)
                Using EligeEnBusqueda("9411K01->OP", avisos)
                    Llama(frm, "cmdF3Produccion_Click", frm, EventArgs.Empty)
                End Using
                Assert.True(frm.txtCProduccion.Text = "9411K01->OP", String.Join(" | ", avisos))
                Assert.Equal("MP001,MP002", String.Join(",", frm.dgvMP.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("codigoMP").Value).Trim).OrderBy(Function(c) c)))
                ' Como su Salir: vacía las rejillas antes de cerrar.
                frm.txtCProduccion.Text = ""
            End Sub)
            Assert.Empty(avisos)
        Finally
            borra()
        End Try
    End Sub

    ' Orden 9440 (folio vacío, "9440->OP"): producto terminado PT001 (5, proceso P94) y su materia
    ' prima MP001 (2 por pieza); conceptos del usuario 9440: entrada 1 al almacén 2, salida 3 del 1.
    Private Shared Sub SiembraOrdenAutomatica()
        BorraOrdenAutomatica()
        For Each renglon In {New Object() {"0", "PT001", 1, 1, 5, 1}, New Object() {"PT001", "MP001", 2, 3, 10, 2}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, cantidad_u, totalprod, proceso, cnombrep01, estado, movdestino, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, subgrupo, sufijo) " &
                "VALUES (9440, '', 'OP', '', '1', @p0, @p1, @p2, @p3, '1', @p4, @p5, @p4, 'P94', @p1, 0, 0, 0, 0, 0, 0, 0, 0, 1)", renglon)
        Next
        Sql("INSERT INTO procesos (clave, nombre, v_inef, merma, cost_mo, cost_gi, ccosto, tipo_proc, gop, secuencia) VALUES ('P94', 'PROCESO 94', 3600, 0, 0, 0, 0, 0, 0, 1)")
        Sql("INSERT INTO tblconceptostk (ident, clave, ctipodoc) VALUES (9440, '1,2', 1005), (9440, '3,1', 1006)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (3, 'OP', 'Orden de producción', 1000)")
        Sql("UPDATE tblconfiguraciontk SET valor=1 WHERE ident=42 AND ctipodoc=102")
    End Sub

    Private Shared Sub BorraOrdenAutomatica()
        Sql("DELETE FROM planea_produccion WHERE orden=9440 AND tipodoc='OP'")
        Sql("DELETE FROM procesos WHERE clave='P94'")
        Sql("DELETE FROM tblconceptostk WHERE ident=9440")
        Sql("UPDATE tblconfiguraciontk SET valor=0 WHERE ident=42 AND ctipodoc=102")
    End Sub


    ' Trabajo: FrmAlm05 Movimientos en automático. Se elige la orden y Gen. Mov asienta en el SDK
    ' el consumo de su materia prima y la entrega del producto terminado; Modificación seguimiento
    ' (FrmAlm03, desde el menú) cambia la entrega y la salida y elimina la salida.
    <Fact>
    Public Sub MovimientosEnAutomaticoAsientanConsumoYEntrega()
        AbreEmpresaDemo()
        SiembraOrdenAutomatica()
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9440"
        Dim ultimo As Integer = CInt(Sql("SELECT COALESCE(MAX(CIDDOCUMENTO), 0) FROM admDocumentos")(0)(0))
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAlm05
                    frm.Show()
                    ' Load y Gen. Mov recargan las órdenes en segundo plano (bkwMovAlmacen).
                    Dim espera = Sub()
                                     Dim limite As Date = Now.AddSeconds(20)
                                     While frm.bkwMovAlmacen.IsBusy AndAlso Now < limite
                                         Application.DoEvents()
                                     End While
                                 End Sub
                    espera()
                    Assert.Equal("ALMACEN GENERAL", frm.txtAlmSal.Text)
                    Using EligeEnBusqueda("9440->OP", avisos)
                        Llama(frm, "btnOrdProd_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.True(frm.txtOrdProd.Text = "9440->OP", String.Join(" | ", avisos))
                    Assert.Equal(1, frm.dgvComponente.RowCount)
                    ' Checar Exist.: la materia prima de la orden (código y nombre) con lo requerido (10); el
                    ' componente conserva su nombre.
                    Llama(frm, "tsbExisten_Click", frm, EventArgs.Empty)
                    Assert.True(frm.dgvExistencias.RowCount = 2, String.Join(" | ", avisos))
                    Assert.Equal("MP001|MATERIA PRIMA UNO|10", frm.dgvExistencias.Item(0, 1).Value & "|" & frm.dgvExistencias.Item(1, 1).Value & "|" & CDbl(frm.dgvExistencias.Item(3, 1).Value))
                    Assert.Equal("PRODUCTO TERMINADO UNO", frm.dgvComponente.Item(0, 0).Value)
                    Llama(frm, "tsbGenera_Click", frm, EventArgs.Empty)
                    espera()
                End Using
                Dim movs = Sql("SELECT D.CIDCONCEPTODOCUMENTO, P.CCODIGOPRODUCTO, M.CIDALMACEN, M.CUNIDADES, M.CTEXTOEXTRA1 FROM admMovimientos M INNER JOIN admDocumentos D ON M.CIDDOCUMENTO=D.CIDDOCUMENTO " &
                               "INNER JOIN admProductos P ON M.CIDPRODUCTO=P.CIDPRODUCTO WHERE D.CIDDOCUMENTO > @p0 ORDER BY D.CIDCONCEPTODOCUMENTO DESC", ultimo)
                Assert.True(movs.Rows.Count = 2, String.Join(" | ", avisos))
                ' El recorte de memoria tras asentar (kernel32, malloc_trim en Mono) no deja aviso de error.
                Assert.DoesNotContain(avisos, Function(a) a.Contains("SetProcessWorkingSetSize"))
                ' Cada movimiento lleva la orden (CTEXTOEXTRA1), con la que Modificación seguimiento y las devoluciones lo encuentran.
                Assert.Equal({"3|MP001|1|10|9440->OP", "1|PT001|2|5|9440->OP"}, movs.Rows.Cast(Of DataRow).Select(Function(f) String.Join("|", f.ItemArray.Select(Function(v) CStr(v).Trim))).ToArray)
                ' actualizaPlaneacion lleva la salida a la materia prima; la entrega, al producto terminado.
                Dim plan = Sql("SELECT codigo, CAST(salida_act AS int), CAST(ent_prod AS int) FROM planea_produccion WHERE orden=9440 ORDER BY seccion")
                Assert.Equal({"PT001|0|5", "MP001|10|10"}, plan.Rows.Cast(Of DataRow).Select(Function(f) String.Join("|", f.ItemArray.Select(Function(v) CStr(v).Trim))).ToArray)
                ' La entrega queda en el lote de la orden, en su almacén; la salida nombra su renglón del plan
                ' (CTEXTOEXTRA2) y ambas su serie (CIMPORTEEXTRA3), con lo que Modificación seguimiento las cambia.
                Dim folio = Function(concepto As Integer) CStr(Sql("SELECT CFOLIO FROM admDocumentos WHERE CIDDOCUMENTO > @p0 AND CIDCONCEPTODOCUMENTO=@p1", ultimo, concepto)(0)(0)).Trim
                Dim salidaMP = Function() CDbl(Sql("SELECT salida_act FROM planea_produccion WHERE orden=9440 AND codigo='MP001'")(0)(0))
                avisos.Clear()
                EnLaOpcion(Of COMERCIAL.FrmAlm03)("M40011", avisos, Sub(frm)
                    Espera(Function() Not frm.BackgroundWorker1.IsBusy)
                    Application.DoEvents()
                    For Each paso In {New Object() {0, 1, "4.5"}, New Object() {3, 3, "9.5"}}
                        frm.cmbTipo.SelectedIndex = CInt(paso(0))
                        Using EligeEnBusqueda(CStr(paso(1)), avisos)
                            Llama(frm, "btnTipoMov_Click", frm, EventArgs.Empty)
                        End Using
                        Using EligeEnBusqueda(folio(CInt(paso(1))), avisos)
                            Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
                        End Using
                        Assert.True(frm.DgvMovAlmacen.RowCount = 1, String.Join(" | ", avisos))
                        frm.DgvMovAlmacen.Rows(0).Cells("cant").Value = paso(2)
                        Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
                        Assert.True(frm.LblInfo.Text = "la operación se realizó de forma exitosa", frm.LblInfo.Text & " | " & String.Join(" | ", avisos))
                    Next
                    Assert.Equal(9.5, salidaMP())
                    Assert.Equal(9.5, CDbl(Sql("SELECT CUNIDADES FROM admMovimientos WHERE CIDDOCUMENTO > @p0 AND CIDPRODUCTO=2", ultimo)(0)(0)))
                    frm.DgvMovAlmacen.CurrentCell = frm.DgvMovAlmacen.Rows(0).Cells(0)
                    Using ContestaSi(avisos)
                        Llama(frm, "tsbEliminar_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.Equal(0, frm.DgvMovAlmacen.RowCount)
                End Sub)
                Assert.Equal({"Deseas eliminar la partida seleccionada"}, avisos.ToArray)
                Assert.Equal({"PT001|4.5"}, Sql("SELECT P.CCODIGOPRODUCTO, M.CUNIDADES FROM admMovimientos M INNER JOIN admProductos P ON M.CIDPRODUCTO=P.CIDPRODUCTO WHERE M.CIDDOCUMENTO > @p0", ultimo).Rows.Cast(Of DataRow).Select(Function(f) CStr(f(0)).Trim & "|" & CDbl(f(1))).ToArray)
                Assert.Equal(4.5, CDbl(Sql("SELECT Cunidades FROM acumuladolotestk WHERE Cidprodu01=1 AND lote='9440->OP' AND Cidalmacen=2")(0)(0)))
            End Sub)
        Finally
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
            Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO > @p0", ultimo)
            Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO > @p0", ultimo)
            Sql("DELETE FROM acumuladolotestk WHERE Cidprodu01=1 AND lote='9440->OP'")
            BorraOrdenAutomatica()
        End Try
    End Sub

    ' FrmAlm05 con la fecha libre (configuración 46) y la orden 9440 ya entregada en parte (2 de 5): la
    ' fecha del movimiento se puede cambiar y la orden elegida pide lo pendiente (3).
    <Fact>
    Public Sub MovimientosEnAutomaticoPidenLoPendienteDeLaOrden()
        AbreEmpresaDemo()
        SiembraOrdenAutomatica()
        Sql("UPDATE planea_produccion SET ent_prod=2 WHERE orden=9440 AND codigo='PT001'")
        Sql("UPDATE tblconfiguraciontk SET validar=1 WHERE ident=46 AND ctipodoc=101")
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9440"
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAlm05
                    frm.Show()
                    Espera(Function() Not frm.bkwMovAlmacen.IsBusy)
                    Assert.True(frm.dtpfechaMov.Enabled)
                    Using EligeEnBusqueda("9440->OP", avisos)
                        Llama(frm, "btnOrdProd_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.True(frm.dgvComponente.RowCount = 1, String.Join(" | ", avisos))
                    Assert.Equal(3.0, CDbl(frm.dgvComponente.Item(8, 0).Value))
                End Using
            End Sub)
        Finally
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
            Sql("UPDATE tblconfiguraciontk SET validar=0 WHERE ident=46 AND ctipodoc=101")
            BorraOrdenAutomatica()
        End Try
    End Sub

    ' Modificación seguimiento (FrmAlm03) desde el menú, en una empresa con identificador (tblconceptostk ident 3):
    ' el tipo, su concepto (F3) y el documento asentado después de "ultimo" (F3); luego, lo que sigue.
    Private Shared Sub AbreEnModificacionSeguimiento(tipo As Integer, concepto As String, ultimo As Integer, avisos As List(Of String), luego As Action(Of COMERCIAL.FrmAlm03))
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (3, 'OP', 'Orden de producción', 1000)")
        EnLaOpcion(Of COMERCIAL.FrmAlm03)("M40011", avisos, Sub(frm)
            Espera(Function() Not frm.BackgroundWorker1.IsBusy)
            Application.DoEvents()
            frm.cmbTipo.SelectedIndex = tipo
            Using EligeEnBusqueda(concepto, avisos)
                Llama(frm, "btnTipoMov_Click", frm, EventArgs.Empty)
            End Using
            Using EligeEnBusqueda(CStr(Sql("SELECT CFOLIO FROM admDocumentos WHERE CIDDOCUMENTO > @p0", ultimo)(0)(0)).Trim, avisos)
                Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
            End Using
            luego(frm)
        End Sub)
    End Sub

    ' Las órdenes 9470D01 y 9473D01 (la segunda copia de la primera, con la cantidad que da la expresión) en
    ' una empresa de identificador D. Devuelve el identificador anterior, que la prueba restituye.
    Private Shared Function SiembraOrdenes9470Y9473D(cantidad9473 As String) As DataTable
        SiembraOrden9470()
        Sql("DELETE FROM planea_produccion WHERE orden=9473")
        Sql("UPDATE planea_produccion SET folio='D01' WHERE orden=9470")
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo) " &
            "SELECT 9473, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, " & cantidad9473 & ", totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo FROM planea_produccion WHERE orden=9470")
        Dim anterior As DataTable = Sql("SELECT clave FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000")
        If anterior.Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (3, 'D', 'Identificador de empresa', 1000)") Else Sql("UPDATE tblconceptostk SET clave='D' WHERE ident=3 AND ctipodoc=1000")
        Return anterior
    End Function

    ' Orden 9470 (folio vacío, "9470->OP"): PT001 con 5 por producir y su materia prima MP001 (10).
    Private Shared Function SiembraOrden9470() As Integer
        Sql("DELETE FROM planea_produccion WHERE orden=9470")
        For Each renglon In {New Object() {"0", "PT001", 1, 1, 5}, New Object() {"PT001", "MP001", 2, 3, 10}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo) " &
                "VALUES (9470, '', 'OP', '', '1', @p0, @p1, @p2, @p3, '1', @p4, @p4, @p1, 0, 1, 0, 0, 0, 0, 1)", renglon)
        Next
        Return CInt(Sql("SELECT ident FROM planea_produccion WHERE orden=9470 AND seccion=3")(0)(0))
    End Function

    ' FrmAlm06 Distribuir, en una empresa de identificador D: las órdenes 9470D01 y 9473D01 (10 de MP001
    ' cada una). › Libre: se pasan a la lista, Filtrar trae su materia prima; Aceptar sin cantidades lo
    ' avisa, y con 6 capturados los reparte según la explosión (3 y 3). › Rango de folios: desde la 9473D01
    ' la lista Hasta no ofrece la 9470D01 (Val leía 9473D01 como exponente); de la 9470D01 a la 9473D01,
    ' con MP001 por lotes, Aceptar del panel de lotes reparte el lote entre las dos y la distribución lo sigue.
    <Fact>
    Public Sub DistribucionLibreReparteLaCantidadEntreLasOrdenes()
        AbreEmpresaDemo()
        Dim anterior As DataTable = SiembraOrdenes9470Y9473D("cantidad")
        Sql("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CENTRADASPERIODO" & Now.Month & ") VALUES (1, 2, 1, 10)")
        Dim reparto = Function(frm As COMERCIAL.FrmAlm06) frm.dgvDistribucion.Rows.Cast(Of DataGridViewRow).
                          Select(Function(r) r.Cells(0).Value & "|" & CDbl(r.Cells(4).Value) & "|" & r.Cells(5).Value).OrderBy(Function(x) x).ToArray
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAlm06
                    frm.Show()
                    Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
                    frm.rdbLibre.Checked = True
                    For Each orden In {"9470D01->OP", "9473D01->OP"}
                        frm.dgvFuente.CurrentCell = frm.dgvFuente.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(1).Value) = orden).Cells(1)
                        Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
                    Next
                    Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Espera(Function() avisos.Count > 0)
                    Assert.Equal({"No se ha introducido cantidades para su distribución"}, avisos.ToArray)
                    avisos.Clear()
                    Dim mp As DataGridViewRow = frm.dgvMateriaPrima.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "MP001")
                    mp.Cells(4).Value = "6"
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Assert.True(frm.dgvDistribucion.RowCount = 2, String.Join(" | ", avisos))
                    Assert.Equal({"9470D01->OP|3|1", "9473D01->OP|3|1"}, reparto(frm))
                    frm.rdbFolio.PerformClick()
                    frm.cmbFolioInicio.SelectedItem = "9473D01->OP"
                    Assert.Equal(-1, frm.cmbFolioFin.FindStringExact("9470D01->OP"))
                    frm.cmbFolioInicio.SelectedItem = "9470D01->OP"
                    frm.cmbFolioFin.SelectedIndex = frm.cmbFolioFin.FindStringExact("9473D01->OP")
                    Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
                    mp = frm.dgvMateriaPrima.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "MP001")
                    ' Por lotes: Aceptar del panel de lotes reparte los 3.5 del lote L62A entre las órdenes del rango.
                    OdbConnection.lstCapas.Clear()
                    OdbConnection.iDecimalesUnidades = 2   ' de la configuración (FrmGen08)
                    Sql("UPDATE admProductos SET CCONTROLEXISTENCIA=17 WHERE CIDPRODUCTO=2")
                    frm.dgvMateriaPrima.CurrentCell = mp.Cells(3)
                    Llama(frm, "dgvMateriaPrima_CellBeginEdit", frm.dgvMateriaPrima, New DataGridViewCellCancelEventArgs(3, mp.Index))
                    frm.dgvCapas.Rows.Add("L62A", "01/12/2026", "31/12/2030", "10.00", "3.5", "1")
                    Llama(frm, "tsbAceptaLote_Click", frm, EventArgs.Empty)
                    Assert.Equal({"9470D01->OP|1.75|1", "9473D01->OP|1.75|1"}, OdbConnection.lstCapas.Select(Function(c) c.sOrdProd & "|" & c.dUnidades & "|" & c.sCodigoA).OrderBy(Function(x) x).ToArray)
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Assert.Equal({"9470D01->OP|1.75|1", "9473D01->OP|1.75|1"}, reparto(frm))
                End Using
            End Sub)
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
        Finally
            Sql("DELETE FROM planea_produccion WHERE orden IN (9470, 9473)")
            Sql("DELETE FROM admExistenciaCosto WHERE CIDPRODUCTO=2")
            Sql("UPDATE admProductos SET CCONTROLEXISTENCIA=1 WHERE CIDPRODUCTO=2")
            OdbConnection.iDecimalesUnidades = 0
            If anterior.Rows.Count = 0 Then Sql("DELETE FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000") Else Sql("UPDATE tblconceptostk SET clave=@p0 WHERE ident=3 AND ctipodoc=1000", anterior(0)(0))
        End Try
    End Sub

    ' FrmAlm06 Distribuir › Rango de folios: la 9473D01, cerrada (bcierrecos) con la pantalla ya abierta,
    ' no se ofrece como folio final al elegir el inicial, como no se ofrece en la lista que abre.
    <Fact>
    Public Sub DistribucionNoOfreceOrdenesCerradasComoFolioFinal()
        AbreEmpresaDemo()
        Dim anterior As DataTable = SiembraOrdenes9470Y9473D("cantidad")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAlm06
                    frm.Show()
                    Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
                    Sql("UPDATE planea_produccion SET bcierrecos=1 WHERE orden=9473")
                    frm.rdbFolio.PerformClick()
                    frm.cmbFolioInicio.SelectedItem = "9473D01->OP"
                    frm.cmbFolioInicio.SelectedItem = "9470D01->OP"
                    Assert.True(frm.cmbFolioFin.FindStringExact("9470D01->OP") >= 0, String.Join(" | ", avisos))
                    Assert.Equal(-1, frm.cmbFolioFin.FindStringExact("9473D01->OP"))
                End Using
            End Sub)
        Finally
            Sql("DELETE FROM planea_produccion WHERE orden IN (9470, 9473)")
            If anterior.Rows.Count = 0 Then Sql("DELETE FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000") Else Sql("UPDATE tblconceptostk SET clave=@p0 WHERE ident=3 AND ctipodoc=1000", anterior(0)(0))
        End Try
    End Sub

    ' Trabajo: FrmAlm06 Guardar, desde el menú. El concepto se elige con "..." entre los de salida que
    ' la lista del usuario 9470 permite (3); el renglón de distribución que deja Aceptar (orden, materia
    ' prima, explosión, distribución, almacén, ident, idprodu01) asienta la distribución en el SDK.
    <Fact>
    Public Sub DistribucionDeSalidasAsientaLaSalidaDeLaOrden()
        AbreEmpresaDemo()
        Dim ident As Integer = SiembraOrden9470()
        ' Lo reservado para el renglón de la orden sale del lote al guardar.
        Sql("DELETE FROM acumuladolotestk WHERE lote='LT-9470'")
        Sql("INSERT INTO acumuladolotestk (Cidprodu01, Lote, Cunidades, Cidalmacen) VALUES (2, 'LT-9470', 20, 1)")
        Sql("INSERT INTO tblreservado (idplanea, lote, cantidad, acumulado) VALUES (@p0, 'LT-9470', 10, 0)", ident)
        Dim ultimo As Integer = CInt(Sql("SELECT COALESCE(MAX(CIDDOCUMENTO), 0) FROM admDocumentos")(0)(0))
        Dim transaccion As Integer = CInt(Sql("SELECT COALESCE(MAX(iddocto), 0) FROM transacciodocto")(0)(0))
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9470"
        Sql("INSERT INTO tblconceptostk (ident, clave, ctipodoc) VALUES (9470, '3,', 1000)")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of COMERCIAL.FrmAlm06)("M40009", avisos, Sub(frm)
                    Using EligeEnBusqueda("3", avisos)
                        Llama(frm, "Button1_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.True(frm.txtCodConcep.Text = "3", frm.txtCodConcep.Text & ": " & String.Join(" | ", avisos))
                    frm.dgvDistribucion.Rows.Add("9470->OP", "MP001", "MATERIA PRIMA UNO", "12", "10", "1", ident.ToString, "2")
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Assert.Equal(0, frm.dgvDistribucion.RowCount)
                End Sub)
                Dim movs = Sql("SELECT D.CIDCONCEPTODOCUMENTO, P.CCODIGOPRODUCTO, M.CIDALMACEN, M.CUNIDADES, M.CTEXTOEXTRA1, M.CTEXTOEXTRA2 FROM admMovimientos M INNER JOIN admDocumentos D ON M.CIDDOCUMENTO=D.CIDDOCUMENTO " &
                               "INNER JOIN admProductos P ON M.CIDPRODUCTO=P.CIDPRODUCTO WHERE D.CIDDOCUMENTO > @p0 ORDER BY M.CIDMOVIMIENTO", ultimo)
                Assert.True(movs.Rows.Count = 1, String.Join(" | ", avisos))
                ' La salida lleva la orden (CTEXTOEXTRA1), su renglón del plan (CTEXTOEXTRA2) y su serie: Modificación
                ' seguimiento (desde el menú) la abre y la cambia.
                Assert.Equal("3|MP001|1|10|9470->OP|0-" & ident, String.Join("|", movs.Rows(0).ItemArray.Select(Function(v) CStr(v).Trim)))
                Assert.Equal(10D, CDec(Sql("SELECT Cunidades FROM acumuladolotestk WHERE lote='LT-9470'")(0)(0)))
                ' actualizaPlaneacion suma la salida al renglón de la orden.
                Assert.Equal(10D, CDec(Sql("SELECT salida_act FROM planea_produccion WHERE ident=@p0", ident)(0)(0)))
                Dim tran = Sql("SELECT D.tipomov, M.codprod, CAST(M.unidades AS int) FROM transacciodocto D INNER JOIN transacciomovi M ON M.iddocto=D.iddocto WHERE D.iddocto > @p0", transaccion)
                Assert.Equal("Salida|MP001|10", String.Join("|", tran.Rows(0).ItemArray.Select(Function(v) CStr(v).Trim)))
                AbreEnModificacionSeguimiento(3, "3", ultimo, avisos, Sub(frm)
                    Assert.True(frm.DgvMovAlmacen.RowCount = 1, String.Join(" | ", avisos))
                    frm.DgvMovAlmacen.Rows(0).Cells("cant").Value = "8.5"
                    Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
                    Assert.True(frm.LblInfo.Text = "la operación se realizó de forma exitosa", frm.LblInfo.Text & " | " & String.Join(" | ", avisos))
                End Sub)
                Assert.Equal(8.5, CDbl(Sql("SELECT salida_act FROM planea_produccion WHERE ident=@p0", ident)(0)(0)))
                Assert.Equal(8.5, CDbl(Sql("SELECT CUNIDADES FROM admMovimientos WHERE CIDDOCUMENTO > @p0", ultimo)(0)(0)))
            End Sub)
        Finally
            Sql("DELETE FROM transacciomovi WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM transacciodocto WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM acumuladolotestk WHERE lote='LT-9470'")
            Sql("DELETE FROM tblreservado WHERE lote='LT-9470'")
            Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO > @p0", ultimo)
            Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO > @p0", ultimo)
            Sql("DELETE FROM planea_produccion WHERE orden=9470")
            Sql("DELETE FROM tblconceptostk WHERE ident=9470 AND ctipodoc=1000")
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
        End Try
    End Sub

    ' Trabajo: FrmAlm06 por lotes, desde el menú, en una empresa de identificador D: MP001 por lotes (LT9470A 5,
    ' LT9470B 2) en las órdenes 9470D01 (10) y 9473D01 (6). Rango de folios, Filtrar; el panel de lotes toma
    ' 3.5 y 1.25, Aceptar reparte 2.97 / 1.78 y Guardar saca del host las unidades de cada orden y de cada lote.
    <Fact>
    Public Sub DistribucionDeSalidasPorLotesSacaLosLotesDelHost()
        AbreEmpresaDemo()
        Dim anterior As DataTable = SiembraOrdenes9470Y9473D("CASE WHEN seccion=3 THEN 6 ELSE cantidad END")
        Sql("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CTIPOEXISTENCIA, CENTRADASPERIODO" & Now.Month & ") VALUES (1, 2, 1, 1, 7)")
        Sql("UPDATE admProductos SET CCONTROLEXISTENCIA=17 WHERE CIDPRODUCTO=2")
        For Each lote In {New Object() {9470, "LT9470A", 5}, New Object() {9471, "LT9470B", 2}}
            Sql("INSERT INTO admCapasProducto (CIDCAPA, CIDPRODUCTO, CIDALMACEN, CTIPOCAPA, CNUMEROLOTE, CEXISTENCIA, CFECHA, CFECHAFABRICACION, CFECHACADUCIDAD) VALUES (@p0, 2, 1, 3, @p1, @p2, '20260101', '20260101', '20301231')", lote)
            Sql("INSERT INTO admMovimientosCapas (CIDMOVIMIENTO, CIDCAPA, CFECHA, CUNIDADES) VALUES (0, @p0, '20260101', @p1)", lote(0), lote(2))
        Next
        Dim ultimo As Integer = CInt(Sql("SELECT COALESCE(MAX(CIDDOCUMENTO), 0) FROM admDocumentos")(0)(0))
        Dim transaccion As Integer = CInt(Sql("SELECT COALESCE(MAX(iddocto), 0) FROM transacciodocto")(0)(0))
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9470"
        Sql("INSERT INTO tblconceptostk (ident, clave, ctipodoc) VALUES (9470, '3,', 1000)")
        OdbConnection.iDecimalesUnidades = 2
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of COMERCIAL.FrmAlm06)("M40009", avisos, Sub(frm)
                    Using EligeEnBusqueda("3", avisos)
                        Llama(frm, "Button1_Click", frm, EventArgs.Empty)
                    End Using
                    Llama(frm, "ToolStripButton1_Click", frm, EventArgs.Empty)
                    frm.rdbFolio.PerformClick()
                    frm.cmbFolioInicio.SelectedItem = "9470D01->OP"
                    frm.cmbFolioFin.SelectedIndex = frm.cmbFolioFin.FindStringExact("9473D01->OP")
                    Llama(frm, "ToolStripButton2_Click", frm, EventArgs.Empty)
                    Dim mp As DataGridViewRow = frm.dgvMateriaPrima.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "MP001")
                    frm.dgvMateriaPrima.CurrentCell = mp.Cells(3)
                    Llama(frm, "dgvMateriaPrima_CellBeginEdit", frm.dgvMateriaPrima, New DataGridViewCellCancelEventArgs(3, mp.Index))
                    For Each r As DataGridViewRow In frm.dgvCapas.Rows
                        If CStr(r.Cells(0).Value) = "LT9470A" Then r.Cells(4).Value = "3.5"
                        If CStr(r.Cells(0).Value) = "LT9470B" Then r.Cells(4).Value = "1.25"
                    Next
                    Llama(frm, "tsbAceptaLote_Click", frm, EventArgs.Empty)
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Assert.Equal({"9470D01->OP|2.97", "9473D01->OP|1.78"}, frm.dgvDistribucion.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells(0).Value & "|" & CDbl(r.Cells(4).Value)).ToArray)
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                End Sub)
            End Sub)
            Dim filas = Function(t As DataTable) t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0)).Trim & "|" & CDbl(r(1))).ToArray
            ' Cada salida lleva los dos lotes de su orden (2.19 + 0.78, 1.31 + 0.47) y cada lote baja lo tomado.
            Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            Assert.Equal({"9470D01->OP|2.97", "9473D01->OP|1.78"}, filas(Sql("SELECT CTEXTOEXTRA1, CUNIDADES FROM admMovimientos WHERE CIDDOCUMENTO > @p0 ORDER BY CIDMOVIMIENTO", ultimo)))
            Assert.Equal({"LT9470A|1.5", "LT9470B|0.75"}, filas(Sql("SELECT CNUMEROLOTE, CEXISTENCIA FROM admCapasProducto WHERE CIDCAPA IN (9470, 9471) ORDER BY CIDCAPA")))
        Finally
            Sql("DELETE FROM transacciomovi WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM transacciodocto WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM admMovimientosCapas WHERE CIDCAPA IN (9470, 9471)")
            Sql("DELETE FROM admCapasProducto WHERE CIDCAPA IN (9470, 9471)")
            Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO > @p0", ultimo)
            Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO > @p0", ultimo)
            Sql("DELETE FROM admExistenciaCosto WHERE CIDPRODUCTO=2")
            Sql("UPDATE admProductos SET CCONTROLEXISTENCIA=1 WHERE CIDPRODUCTO=2")
            Sql("DELETE FROM planea_produccion WHERE orden IN (9470, 9473)")
            Sql("DELETE FROM tblconceptostk WHERE ident=9470 AND ctipodoc=1000")
            OdbConnection.iDecimalesUnidades = 0
            If anterior.Rows.Count = 0 Then Sql("DELETE FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000") Else Sql("UPDATE tblconceptostk SET clave=@p0 WHERE ident=3 AND ctipodoc=1000", anterior(0)(0))
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
        End Try
    End Sub

    ' Trabajo: FrmAlm07 Entradas por devolución. La orden 9471 (OP registrada en transacciodocto)
    ' consumió 10 de cada materia prima (MP002 por lotes, del lote LT9471) y la 9474, 5 de MP002 del lote
    ' LT9474; se buscan sus órdenes, se eligen las dos, se analiza, se devuelven 4 de MP001 y, en el panel
    ' de lotes, que lista los lotes de las dos, 3 de MP002 del lote LT9471 (repartidos entre las órdenes), y
    ' Guardar asienta la entrada del concepto 1, que Modificación seguimiento abre.
    <Fact>
    Public Sub EntradaPorDevolucionRegresaLaMateriaPrimaAlAlmacen()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden IN (9471, 9474)")
        For Each renglon In {New Object() {"0", "PT001", 1, 1, 0, 9471}, New Object() {"PT001", "MP001", 2, 3, 10, 9471}, New Object() {"PT001", "MP002", 3, 3, 10, 9471}, New Object() {"0", "PT001", 1, 1, 0, 9474}, New Object() {"PT001", "MP002", 3, 3, 5, 9474}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo) " &
                "VALUES (@p5, '', 'OP', '', '1', @p0, @p1, @p2, @p3, '1', 10, 10, @p1, 0, 1, @p4, 0, 0, 0, 1)", renglon)
        Next
        Sql("UPDATE admProductos SET CCONTROLEXISTENCIA=17 WHERE CIDPRODUCTO=3")
        Dim transaccion As Integer = CInt(Sql("SELECT COALESCE(MAX(iddocto), 0) FROM transacciodocto")(0)(0))
        For Each orden In {New Object() {9471, 10, "9471->OP", "LT9471"}, New Object() {9474, 5, "9474->OP", "LT9474"}}
            Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDDOCUMENTODE) VALUES (@p0, 33)", orden)
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CTEXTOEXTRA1) VALUES (@p0, @p0, 33, 3, 1, @p1, @p2)", orden)
            Sql("INSERT INTO admCapasProducto (CIDCAPA, CIDPRODUCTO, CIDALMACEN, CTIPOCAPA, CNUMEROLOTE, CFECHA, CFECHAFABRICACION, CFECHACADUCIDAD) VALUES (@p0, 3, 1, 3, @p3, '20260101', '20260101', '20301231')", orden)
            Sql("INSERT INTO admMovimientosCapas (CIDMOVIMIENTO, CIDCAPA, CFECHA, CUNIDADES) VALUES (@p0, @p0, '20260101', @p1)", orden)
            Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, tipomov) VALUES ('OP', @p0, '', '01/12/2026', 'OP')", orden)
        Next
        Dim ultimo As Integer = CInt(Sql("SELECT COALESCE(MAX(CIDDOCUMENTO), 0) FROM admDocumentos")(0)(0))
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        Dim avisos As New List(Of String)
        ' Los renglones de las dos materias primas no tienen un orden fijo: cada uno se busca por su código.
        Dim fila = Function(grid As DataGridView, columna As String, codigo As String) grid.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(columna).Value).Trim = codigo)
        Try
            EnCulturaMx(Sub()
                ' Como el usuario: la opción M40010 del menú principal abre la forma.
                EnLaOpcion(Of COMERCIAL.FrmAlm07)("M40010", avisos, Sub(frm)
                    ' Buscar, las dos órdenes a la lista y Actualizar.
                    Dim elige = Sub()
                                    Llama(frm, "tsbBuscar_Click", frm, EventArgs.Empty)
                                    For Each orden In {"9471->OP", "9474->OP"}
                                        frm.dgvFuente.CurrentCell = frm.dgvFuente.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = orden).Cells(0)
                                        Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
                                    Next
                                    Llama(frm, "tsbAnalizar_Click", frm, EventArgs.Empty)
                                End Sub
                    Llama(frm, "tsbNuevo_Click", frm, EventArgs.Empty)
                    Llama(frm, "tsbBuscar_Click", frm, EventArgs.Empty)
                    ' Rango por Fecha, tecleado como dicen las etiquetas (cada fecha es la que está junto a la suya y la
                    ' inicial va primero al tabular): la orden 9471, del 01/12/2026, cae entre el 30/11 y el 01/12.
                    Dim junto = Function(etiqueta As Label) etiqueta.Parent.Controls.OfType(Of DateTimePicker).OrderBy(Function(p) Math.Abs(p.Top - etiqueta.Top)).First()
                    Assert.True(junto(frm.Label20).TabIndex < junto(frm.Label21).TabIndex)
                    frm.rdbFecha.PerformClick()
                    junto(frm.Label20).Value = New Date(2026, 11, 30)
                    junto(frm.Label21).Value = New Date(2026, 12, 1)
                    Llama(frm, "tsbAnalizar_Click", frm, EventArgs.Empty)
                    Assert.Equal(2, frm.dgvMateriaPrima.RowCount)
                    frm.rdbLibre.PerformClick()
                    elige()
                    Assert.True(frm.dgvMateriaPrima.RowCount = 2, String.Join(" | ", avisos))
                    ' Las dos cantidades capturadas (4 de MP001 y 3 de MP002) pasan a la distribución; la de
                    ' MP002 abre el panel de lotes, que lista los lotes que salieron a las dos órdenes.
                    fila(frm.dgvMateriaPrima, "codigoMP", "MP001").Cells("cantidadMP").Value = "4"
                    frm.dgvMateriaPrima.CurrentCell = fila(frm.dgvMateriaPrima, "codigoMP", "MP002").Cells("cantidadMP")
                    frm.dgvMateriaPrima.BeginEdit(False)
                    Assert.Equal({"LT9471", "LT9474"}, frm.dgvCapas.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).OrderBy(Function(l) l).ToArray)
                    fila(frm.dgvCapas, "C01", "LT9471").Cells(4).Value = "3"
                    Llama(frm, "tsbAceptaLote_Click", frm, EventArgs.Empty)
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Assert.True(frm.dgvDistribucion.RowCount = 3, frm.dgvDistribucion.RowCount & ": " & String.Join(" | ", avisos))
                    Assert.Equal(4D, CDec(fila(frm.dgvDistribucion, "codigoProMP", "MP001").Cells("cantidadProMP").Value))
                    frm.txtCodConcep.Text = "1"
                    Llama(frm, "tsbGuardar_Click", frm, EventArgs.Empty)
                    Assert.Equal(0, frm.dgvDistribucion.RowCount)
                    ' Otra devolución: con 2 de LT9471 aceptados, el panel de MP002 se abre otra vez y Cancelar lo cierra
                    ' sin aviso y deja a MP002 fuera de la entrada: la distribución sólo lleva MP001.
                    avisos.Clear()
                    elige()
                    fila(frm.dgvMateriaPrima, "codigoMP", "MP001").Cells("cantidadMP").Value = "1"
                    For Each boton In {"tsbAceptaLote_Click", "tsbCancelaLote_Click"}
                        frm.dgvMateriaPrima.EndEdit()
                        frm.dgvMateriaPrima.CurrentCell = fila(frm.dgvMateriaPrima, "codigoMP", "MP002").Cells("cantidadMP")
                        frm.dgvMateriaPrima.BeginEdit(False)
                        fila(frm.dgvCapas, "C01", "LT9471").Cells(4).Value = "2"
                        Llama(frm, boton, frm, EventArgs.Empty)
                    Next
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Assert.True(frm.dgvDistribucion.RowCount = 1 AndAlso avisos.Count = 0 AndAlso Not frm.pnlMovCapas.Visible, frm.dgvDistribucion.RowCount & ": " & String.Join(" | ", avisos))
                End Sub)
                Dim movs = Sql("SELECT D.CIDCONCEPTODOCUMENTO, P.CCODIGOPRODUCTO, M.CIDALMACEN, M.CUNIDADES FROM admMovimientos M INNER JOIN admDocumentos D ON M.CIDDOCUMENTO=D.CIDDOCUMENTO " &
                               "INNER JOIN admProductos P ON M.CIDPRODUCTO=P.CIDPRODUCTO WHERE D.CIDDOCUMENTO > @p0 ORDER BY P.CCODIGOPRODUCTO, M.CUNIDADES", ultimo)
                Assert.True(movs.Rows.Count = 3, String.Join(" | ", avisos))
                ' Los movimientos de MP002 (2 a la 9471 y 1 a la 9474, por su salida) toman las unidades de su lote
                ' devuelto (LT9471-D), que suma 3 y es un lote (CTIPOCAPA 3), el tipo por el que lo ofrecen los paneles de
                ' lotes (Distribución ->>Salidas).
                Assert.Equal({"1|MP001|1|4", "1|MP002|1|1", "1|MP002|1|2"}, movs.Rows.Cast(Of DataRow).Select(Function(r) String.Join("|", r.ItemArray.Select(Function(v) CStr(v).Trim))).ToArray)
                Assert.Equal({3D, 3D}, Sql("SELECT SUM(CEXISTENCIA), MIN(CTIPOCAPA) FROM admCapasProducto WHERE CNUMEROLOTE='LT9471-D'").Rows(0).ItemArray.Select(Function(v) CDec(v)).ToArray)
                ' actualizaPlaneacion resta lo devuelto de la salida de cada materia prima.
                Dim plan = Sql("SELECT CAST(salida_act AS int) FROM planea_produccion WHERE orden IN (9471, 9474) AND seccion=3 ORDER BY orden, codigo")
                Assert.Equal({6, 8, 4}, plan.Rows.Cast(Of DataRow).Select(Function(f) CInt(f(0))).ToArray)
                Dim tran = Sql("SELECT D.tipomov, M.codprod FROM transacciodocto D INNER JOIN transacciomovi M ON M.iddocto=D.iddocto WHERE D.iddocto > @p0 ORDER BY M.codprod", transaccion)
                Assert.Equal("Entrada|MP001", String.Join("|", tran.Rows(0).ItemArray.Select(Function(v) CStr(v).Trim)))
                ' Modificación seguimiento › Registro de Entrada <<Insumos>>: el Tipo (F3) lista las entradas de la lista
                ' del usuario 9471, como FrmAlm07, y no el identificador de la empresa (ident 3); el folio trae la devolución.
                Sql("INSERT INTO tblconceptostk (ident, clave, ctipodoc) VALUES (9471, '1,', 1000)")
                COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9471"
                avisos.Clear()
                ' Cada renglón lleva su renglón del plan (0-<ident>), así que Aceptar cambia lo devuelto de MP001.
                AbreEnModificacionSeguimiento(2, "1", ultimo, avisos, Sub(frm)
                    Assert.True(frm.DgvMovAlmacen.RowCount = 3, String.Join(" | ", avisos))
                    fila(frm.DgvMovAlmacen, "codigo", "MP001").Cells("cant").Value = "4.25"
                    Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
                    Assert.True(frm.LblInfo.Text = "la operación se realizó de forma exitosa", frm.LblInfo.Text & " | " & String.Join(" | ", avisos))
                End Sub)
                Assert.Empty(avisos)
                Assert.Equal(4.25, CDbl(Sql("SELECT M.CUNIDADES FROM admMovimientos M INNER JOIN admProductos P ON M.CIDPRODUCTO=P.CIDPRODUCTO WHERE M.CIDDOCUMENTO > @p0 AND P.CCODIGOPRODUCTO='MP001'", ultimo)(0)(0)))
            End Sub)
        Finally
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
            Sql("DELETE FROM tblconceptostk WHERE ident=9471 AND ctipodoc=1000")
            Sql("DELETE FROM transacciomovi WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM transacciodocto WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM admMovimientosCapas WHERE CIDCAPA IN (SELECT CIDCAPA FROM admCapasProducto WHERE CNUMEROLOTE LIKE 'LT9471%' OR CNUMEROLOTE LIKE 'LT9474%')")
            Sql("DELETE FROM admCapasProducto WHERE CNUMEROLOTE LIKE 'LT9471%' OR CNUMEROLOTE LIKE 'LT9474%'")
            Sql("UPDATE admProductos SET CCONTROLEXISTENCIA=1 WHERE CIDPRODUCTO=3")
            Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO > @p0 OR CIDDOCUMENTO IN (9471, 9474)", ultimo)
            Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO > @p0 OR CIDDOCUMENTO IN (9471, 9474)", ultimo)
            Sql("DELETE FROM planea_produccion WHERE orden IN (9471, 9474)")
        End Try
    End Sub

    ' FrmAlm07: el "..." del concepto lista las entradas que permite la lista de conceptos del usuario
    ' 9471 (ElaboraFiltro, como Movimientos en automático) y deja el elegido en el documento.
    <Fact>
    Public Sub EntradaPorDevolucionEligeSuConceptoEnLaBusqueda()
        AbreEmpresaDemo()
        Dim usuario As String = COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario
        COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "9471"
        Sql("INSERT INTO tblconceptostk (ident, clave, ctipodoc) VALUES (9471, '1,3,', 1000)")
        Dim avisos As New List(Of String)
        Try
            EnLaOpcion(Of COMERCIAL.FrmAlm07)("M40010", avisos, Sub(frm)
                Using EligeEnBusqueda("1", avisos)
                    Llama(frm, "Button2_Click", frm, EventArgs.Empty)
                End Using
                Assert.Equal("1|ENTRADA AL ALMACÉN", frm.txtCodConcep.Text & "|" & frm.txtDesConcep.Text.Trim)
            End Sub)
            Assert.Empty(avisos)
        Finally
            Sql("DELETE FROM tblconceptostk WHERE ident=9471 AND ctipodoc=1000")
            COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = usuario
        End Try
    End Sub

    ' FrmAlm07 Entradas por devolución: 10 de MP001 devueltos a tres órdenes que consumieron 10 cada una, a 2
    ' decimales, quedan 3.33, 3.33 y 3.34; ajustar cuadra el redondeo contra lo devuelto (10) y no contra lo consumido (30).
    <Fact>
    Public Sub EntradaPorDevolucionCuadraElRedondeoConLoDevuelto()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden IN (11425, 11426, 11427)")
        Dim transaccion As Integer = CInt(Sql("SELECT COALESCE(MAX(iddocto), 0) FROM transacciodocto")(0)(0))
        For Each orden In {11425, 11426, 11427}
            For Each renglon In {New Object() {"0", "PT001", 1, 1, 0, orden}, New Object() {"PT001", "MP001", 2, 3, 10, orden}}
                Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo) " &
                    "VALUES (@p5, '', 'OP', '', '1', @p0, @p1, @p2, @p3, '1', 10, 10, @p1, 0, 1, @p4, 0, 0, 0, 1)", renglon)
            Next
            Sql("INSERT INTO transacciodocto (concep, folio, serie, fecha, tipomov) VALUES ('OP', @p0, '', '01/12/2026', 'OP')", orden)
        Next
        OdbConnection.iDecimalesUnidades = 2
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                EnLaOpcion(Of COMERCIAL.FrmAlm07)("M40010", avisos, Sub(frm)
                    Llama(frm, "tsbBuscar_Click", frm, EventArgs.Empty)
                    frm.rdbLibre.PerformClick()
                    For Each orden In {"11425->OP", "11426->OP", "11427->OP"}
                        frm.dgvFuente.CurrentCell = frm.dgvFuente.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = orden).Cells(0)
                        Llama(frm, "btnAgregaUno_Click", frm, EventArgs.Empty)
                    Next
                    Llama(frm, "tsbAnalizar_Click", frm, EventArgs.Empty)
                    Assert.True(frm.dgvMateriaPrima.RowCount = 1, String.Join(" | ", avisos))
                    frm.dgvMateriaPrima.Rows(0).Cells("cantidadMP").Value = "10"
                    Llama(frm, "tsbAceptarMovEnl_Click", frm, EventArgs.Empty)
                    Assert.Equal({3.33D, 3.33D, 3.34D}, frm.dgvDistribucion.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells("cantidadProMP").Value)).OrderBy(Function(c) c).ToArray)
                End Sub)
            End Sub)
            Assert.Empty(avisos)
        Finally
            OdbConnection.iDecimalesUnidades = 0
            Sql("DELETE FROM transacciodocto WHERE iddocto > @p0", transaccion)
            Sql("DELETE FROM planea_produccion WHERE orden IN (11425, 11426, 11427)")
        End Try
    End Sub

    ' Trabajo: FrmAmp06 Ejecutar. El rango de órdenes 9472 trae la orden como encabezado y su materia
    ' prima pendiente (cantidad - salida_act) con unidad, serie e ident de planea_produccion.
    <Fact>
    Public Sub ConsolidadoDeConsumoListaLoPendienteDeLaOrden()
        AbreEmpresaDemo()
        Sql("DELETE FROM planea_produccion WHERE orden=9472")
        For Each renglon In {New Object() {"0", "PT001", 1, 1, 0}, New Object() {"PT001", "MP001", 2, 3, 4}}
            Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo) " &
                "VALUES (9472, '', 'OP', '', '1', @p0, @p1, @p2, @p3, '1', 10, 10, @p1, 0, 1, @p4, 0, 0, 0, 1)", renglon)
        Next
        Dim ident As String = Sql("SELECT ident FROM planea_produccion WHERE orden=9472 AND seccion=3")(0)(0).ToString
        Dim avisos As New List(Of String)
        Try
            Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAmp06
                frm.Show()
                frm.txtDesde.Text = "9472->OP"
                frm.txtHasta.Text = "9472->OP"
                Llama(frm, "tsbagregar_Click", frm, EventArgs.Empty)
                Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
                Dim grid As DataGridView = frm.dgvConsolidadoExplosion
                Assert.Equal(2, grid.RowCount)
                Assert.Equal(">>|9472->OP", grid.Item(0, 0).Value & "|" & grid.Item(1, 0).Value)
                Assert.Equal("MP001|KG|6.0000|" & ident, String.Join("|", {0, 2, 3, 10}.Select(Function(c) CStr(grid.Item(c, 1).Value).Trim)))
                ' El número tecleado en la columna Orden del encabezado se queda (es el que usa Reordenar), y
                ' "Selec. ninguno" recorre la rejilla sin error.
                grid.CurrentCell = grid.Item(frm.cOrden.Index, 0)
                grid.BeginEdit(True)
                grid.EditingControl.Text = "5"
                grid.EndEdit()
                Assert.Equal("5", CStr(grid.Item(frm.cOrden.Index, 0).Value))
                frm.RadioButton2.Checked = True
                Assert.True(avisos.Count = 0, String.Join(" | ", avisos))
            End Using
        Finally
            Sql("DELETE FROM planea_produccion WHERE orden=9472")
        End Try
    End Sub

    ' Trabajo: Utilerías › Monitor de máximos y mínimos (FrmRpAlm02). MM9560 tiene 3 en el almacén 1 y
    ' mínimo 10: la revisión del timer lo encuentra, intenta el correo (el usuario no tiene correo) y
    ' habilita "Ver", que abre FrmRpAlm01 con los productos dentro del rango (MM9561: 20 entre 1 y 100;
    ' MM9562: 20 entre 1 y 30 en el almacén 1 y 60 entre 50 y 200 en el 2, cada almacén con sus límites).
    <Fact>
    Public Sub MonitorDeMaximosYMinimosEncuentraElProductoBajoElMinimo()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM admExistenciaCosto WHERE CIDPRODUCTO IN (9560, 9561, 9562)")
                        Sql("DELETE FROM admMaximosMinimos WHERE CIDPRODUCTO IN (9560, 9561, 9562)")
                        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO IN (9560, 9561, 9562)")
                    End Sub
        borra()
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9560, 'MM9560', 'BAJO EL MINIMO'), (9561, 'MM9561', 'DENTRO DEL RANGO'), (9562, 'MM9562', 'EN DOS ALMACENES')")
        Sql("INSERT INTO admMaximosMinimos (CIDPRODUCTO, CIDALMACEN, CEXISTENCIAMINBASE, CEXISTENCIAMAXBASE) VALUES (9560, 1, 10, 50), (9561, 1, 1, 100), (9562, 1, 1, 30), (9562, 2, 50, 200)")
        ' ExistenciasAdmin lee las entradas del mes en curso del ejercicio del año (el 1 de la empresa demo).
        Sql("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CENTRADASPERIODO" & Now.Month & ") VALUES (1, 9560, 1, 3), (1, 9561, 1, 20), (1, 9562, 1, 20), (1, 9562, 2, 60)")
        Dim avisos As New List(Of String), lista As New List(Of String)
        Try
            EnLaOpcion(Of COMERCIAL.FrmRpAlm02)("M85005", avisos, Sub(frm)
                Dim minutos As Decimal = frm.NudTiempo.Value
                Try
                    ' Revisión cada minuto; el timer ya contó ese minuto (segundo 0 del reloj).
                    frm.NudTiempo.Value = 1
                    GetType(COMERCIAL.FrmRpAlm02).GetField("TIME_ESPERA", BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(frm, 1)
                    Espera(Function() Now.Second <> 0)
                    Llama(frm, "Timer1_Tick", frm, EventArgs.Empty)
                    Espera(Function() frm.lblver.Enabled)
                    Assert.True(frm.lblver.Enabled, String.Join(" | ", avisos))
                    Assert.Equal({"9561", "9562", "9562"}, CStr(Campo(frm, "cadenas")).TrimEnd(","c).Split(","c).OrderBy(Function(c) c).ToArray)
                    Dim cierraLista As New Timer With {.Interval = 200}
                    AddHandler cierraLista.Tick, Sub()
                                                     Dim rp As COMERCIAL.FrmRpAlm01 = Application.OpenForms.OfType(Of COMERCIAL.FrmRpAlm01)().FirstOrDefault()
                                                     If rp Is Nothing Then Exit Sub
                                                     cierraLista.Stop()
                                                     For Each r As DataGridViewRow In rp.dgvProductos.Rows
                                                         lista.Add(String.Join("|", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) CStr(c.Value).Trim)))
                                                     Next
                                                     rp.Close()
                                                 End Sub
                    cierraLista.Start()
                    Llama(frm, "lblver_Click", frm, EventArgs.Empty)
                    cierraLista.Dispose()
                Finally
                    frm.NudTiempo.Value = minutos
                    ' La forma cerrada sigue viva (instancia por omisión) y su timer correría la revisión en su hilo
                    ' durante las pruebas siguientes, sobre la misma conexión SQL que ellas: se detiene aquí.
                    CType(Campo(frm, "Timer1"), Timer).Stop()
                End Try
            End Sub)
            Assert.Equal({"MM9561|DENTRO DEL RANGO|ALMACEN GENERAL|1|100", "MM9562|EN DOS ALMACENES|ALMACEN GENERAL|1|30", "MM9562|EN DOS ALMACENES|ALMACEN PRODUCCION|50|200"}, lista.OrderBy(Function(c) c).ToArray)
            Assert.Empty(avisos)
        Finally
            borra()
        End Try
    End Sub

    ' Trabajo: FrmAlm03 Modificación seguimiento Producción. Entrada 9480 (concepto 1) de la orden 9480
    ' con dos partidas de PT9480 (lotes LT-9480 y LT-9481, ya acumulados): se elige el tipo y el folio
    ' con F3; bajar una partida más allá de las existencias del anfitrión se rechaza con su aviso y no
    ' cambia nada; Aceptar lleva la cantidad cambiada al movimiento y a su lote, y Eliminar quita la
    ' otra partida y la saca de su lote.
    <Fact>
    Public Sub ModificacionDeSeguimientoCambiaYEliminaPartidas()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM admMovimientos WHERE CIDDOCUMENTO=9480")
                        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=9480")
                        Sql("DELETE FROM planea_produccion WHERE orden=9480")
                        Sql("DELETE FROM acumuladolotestk WHERE lote IN ('LT-9480', 'LT-9481')")
                        Sql("DELETE FROM admExistenciaCosto WHERE CIDPRODUCTO=9480")
                        Sql("DELETE FROM admProductos WHERE CIDPRODUCTO=9480")
                    End Sub
        borra()
        ' De las 8 que entraron (5 + 3) ya salieron 7: el sistema administrativo tiene 1 en el almacén 1.
        Sql("INSERT INTO admProductos (CIDPRODUCTO, CCODIGOPRODUCTO, CNOMBREPRODUCTO) VALUES (9480, 'PT9480', 'PRODUCTO 9480')")
        Sql("INSERT INTO admExistenciaCosto (CIDEJERCICIO, CIDPRODUCTO, CIDALMACEN, CTIPOEXISTENCIA, CENTRADASPERIODO" & Now.Month & ", CSALIDASPERIODO" & Now.Month & ") VALUES (1, 9480, 1, 1, 8, 7)")
        If Sql("SELECT ident FROM tblconceptostk WHERE ident=3 AND ctipodoc=1000").Rows.Count = 0 Then Sql("INSERT INTO tblconceptostk (ident, clave, descrip, ctipodoc) VALUES (3, 'OP', 'Orden de producción', 1000)")
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDCONCEPTODOCUMENTO, CIDDOCUMENTODE, CFOLIO, CFECHA, CTEXTOEXTRA1) VALUES (9480, 1, 32, 9480, @p0, '9480->OP')", Date.Today)
        For Each m In {New Object() {9480, 5, "LT-9480"}, New Object() {9481, 3, "LT-9481"}}
            Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CTEXTOEXTRA1, CTEXTOEXTRA2, CIMPORTEEXTRA3, CAFECTAEXISTENCIA) VALUES (@p0, 9480, 32, 9480, 1, @p1, '9480->OP', @p2, 1, 1)", m)
            Sql("INSERT INTO acumuladolotestk (Cidprodu01, Lote, Cunidades, Cidalmacen) VALUES (9480, @p1, @p0, 1)", m(1), m(2))
        Next
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, serie, padre, codigo, idprodu01, seccion, unidad, cantidad, totalprod, cnombrep01, estado, ent_prod, salida_act, reservado, cancel_vir, bcierrecos, sufijo) " &
            "VALUES (9480, '', 'OP', '', '1', '0', 'PT9480', 9480, 1, '1', 10, 10, 'PT9480', 0, 8, 0, 0, 0, 0, 1)")
        Dim avisos As New List(Of String)
        Try
            EnCulturaMx(Sub()
                Using t As Timer = CierraAvisos(avisos), frm As New COMERCIAL.FrmAlm03
                    frm.Show()
                    Espera(Function() Not frm.BackgroundWorker1.IsBusy)
                    Application.DoEvents()
                    Using EligeEnBusqueda("1", avisos)
                        Llama(frm, "btnTipoMov_Click", frm, EventArgs.Empty)
                    End Using
                    Using EligeEnBusqueda("9480", avisos)
                        Llama(frm, "btnFolio_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.True(frm.DgvMovAlmacen.RowCount = 2, String.Join(" | ", avisos))
                    Dim fila = Function(lote As String) frm.DgvMovAlmacen.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells("lote2").Value) = lote)
                    fila("LT-9481").Cells("cant").Value = "1"
                    Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
                    Assert.Equal("No se puede realizar este movimiento, debido a que tendria existencias negativas en Adminpaq", frm.LblInfo.Text)
                    fila("LT-9481").Cells("cant").Value = "3"
                    fila("LT-9480").Cells("cant").Value = "7"
                    Llama(frm, "tsbAceptar_Click", frm, EventArgs.Empty)
                    Assert.Equal("la operación se realizó de forma exitosa", frm.LblInfo.Text)
                    frm.DgvMovAlmacen.CurrentCell = fila("LT-9481").Cells(0)
                    Using ContestaSi(avisos)
                        Llama(frm, "tsbEliminar_Click", frm, EventArgs.Empty)
                    End Using
                    Assert.True(frm.DgvMovAlmacen.RowCount = 1, String.Join(" | ", avisos))
                End Using
                Assert.Equal({"Deseas eliminar la partida seleccionada"}, avisos.ToArray)
                Assert.Equal({"9480|7"}, Sql("SELECT CIDMOVIMIENTO, CUNIDADES FROM admMovimientos WHERE CIDDOCUMENTO=9480").Rows.Cast(Of DataRow).Select(Function(f) f(0) & "|" & CDbl(f(1))).ToArray)
                Assert.Equal({"LT-9480|7", "LT-9481|0"}, Sql("SELECT Lote, Cunidades FROM acumuladolotestk WHERE lote IN ('LT-9480', 'LT-9481') ORDER BY Lote").Rows.Cast(Of DataRow).Select(Function(f) CStr(f(0)).Trim & "|" & CDbl(f(1))).ToArray)
            End Sub)
        Finally
            borra()
        End Try
    End Sub

    ' FrmApt01 (instancia sin diseño), Salida de un producto con series: las series de PT001 que la orden
    ' 9487E01->OP entró al almacén 1 se listan para escoger.
    <Fact>
    Public Sub SalidaListaLasSeriesDeLaOrden()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM admMovimientosSerie WHERE CIDMOVIMIENTO=@p0", 9487)
                        Sql("DELETE FROM admNumerosSerie WHERE CIDSERIE IN (9487, 9488)")
                        Sql("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO=@p0", 9487)
                        Sql("DELETE FROM admDocumentos WHERE CIDDOCUMENTO=@p0", 9487)
                    End Sub
        borra()
        Sql("INSERT INTO admDocumentos (CIDDOCUMENTO, CIDCONCEPTODOCUMENTO, CIDDOCUMENTODE, CFOLIO) VALUES (@p0, 1, 32, @p0)", 9487)
        Sql("INSERT INTO admMovimientos (CIDMOVIMIENTO, CIDDOCUMENTO, CIDDOCUMENTODE, CIDPRODUCTO, CIDALMACEN, CUNIDADES, CTEXTOEXTRA1) VALUES (@p0, @p0, 32, 1, 1, 2, '9487E01->OP')", 9487)
        Sql("INSERT INTO admNumerosSerie (CIDSERIE, CIDPRODUCTO, CNUMEROSERIE, CIDALMACEN, CESTADO, CCOSTO) VALUES (9487, 1, 'SR-9487A', 1, 1, 10.5), (9488, 1, 'SR-9487B', 1, 1, 10.5)")
        Sql("INSERT INTO admMovimientosSerie (CIDMOVIMIENTO, CIDSERIE) VALUES (9487, 9487), (9487, 9488)")
        Dim movimiento As String = COMERCIAL.OdbConnection.tipoMovimiento
        COMERCIAL.OdbConnection.tipoMovimiento = "Salida"
        Try
            Dim frm As COMERCIAL.FrmApt01 = SinDiseno(Of COMERCIAL.FrmApt01)()
            Asigna(frm, "iclsDevuelveDts", New COMERCIAL.CLSdevuelveDts)
            Asigna(frm, "sTipoCapa", "SERIES")
            For Each nombre In {"CmbOrdPro", "dgvSeriesDev", "txtCantidadSerie"}
                Dim p As PropertyInfo = GetType(COMERCIAL.FrmApt01).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                p.SetValue(frm, Activator.CreateInstance(p.PropertyType))
            Next
            frm.CmbOrdPro.Text = "9487E01->OP"
            Dim grid As DataGridView = frm.dgvSeriesDev
            grid.AllowUserToAddRows = False
            For c As Integer = 0 To 5
                grid.Columns.Add("c" & c, "")
            Next
            Llama(frm, "llenarSeries", "1", "1")
            Assert.Equal({"SR-9487A", "SR-9487B"}, grid.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(2).Value)).ToArray())
        Finally
            COMERCIAL.OdbConnection.tipoMovimiento = movimiento
            borra()
        End Try
    End Sub

    ' FrmApt01 (no se arma en Mono: instancia sin diseño con sus controles), Devoluciones, Agregar: el
    ' renglón de PT001 de la orden 9486E01->OP lleva el id (9486) de su unidad, de nombre PZA 1/2'.
    <Fact>
    Public Sub DevolucionAgregaElRenglonConUnaUnidadConApostrofo()
        AbreEmpresaDemo()
        Dim borra = Sub()
                        Sql("DELETE FROM planea_produccion WHERE orden=@p0", 9486)
                        Sql("DELETE FROM admUnidadesMedidaPeso WHERE CIDUNIDAD=@p0", 9486)
                    End Sub
        borra()
        Sql("INSERT INTO planea_produccion (orden, folio, tipodoc, seriedoc, padre, codigo, idprodu01, cantidad, proceso) VALUES (@p0, 'E01', 'OP', '', '0', 'PT001', 1, 5, 'P94')", 9486)
        Sql("INSERT INTO admUnidadesMedidaPeso (CIDUNIDAD, CABREVIATURA, CNOMBREUNIDAD) VALUES (@p0, 'PM', @p1)", 9486, "PZA 1/2'")
        Dim movimiento As String = COMERCIAL.OdbConnection.tipoMovimiento
        COMERCIAL.OdbConnection.tipoMovimiento = "Devolucion"
        Try
            Dim frm As COMERCIAL.FrmApt01 = SinDiseno(Of COMERCIAL.FrmApt01)()
            Asigna(frm, "iclsDevuelveDts", New COMERCIAL.CLSdevuelveDts)
            Asigna(frm, "iclsLlenaControl", New COMERCIAL.CLSLlenaControl)
            Asigna(frm, "iClsFuncionesTK", New COMERCIAL.ClsFuncionesTK)
            Asigna(frm, "idprod", "1") : Asigna(frm, "identif", "0") : Asigna(frm, "sProces", "P94")
            Dim textos As New Dictionary(Of String, String) From {{"TxtProd", "PT001"}, {"TxtAlm", "1"}, {"MkTCant", "1"}, {"CmbOrdPro", "9486E01->OP"}, {"txtOrdProd", "9486E01->OP"},
                {"txtCant", "1"}, {"txtExis", "5"}, {"txtCantRes", "5"}, {"txtCosto", "0"}, {"txtDescrip", "PT001->PRODUCTO TERMINADO UNO"}, {"txtSerie", ""}, {"MaskedTextBox1", "PZA 1/2'"}}
            For Each nombre In textos.Keys.Concat({"LblInfo", "PicMsg", "DgvEntradas", "tsbGuardar"})
                Dim p As PropertyInfo = GetType(COMERCIAL.FrmApt01).GetProperty(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
                p.SetValue(frm, Activator.CreateInstance(p.PropertyType))
                If textos.ContainsKey(nombre) Then CType(p.GetValue(frm), Control).Text = textos(nombre)
            Next
            Dim grid As DataGridView = CType(Campo(frm, "DgvEntradas"), DataGridView)
            grid.AllowUserToAddRows = False
            For c As Integer = 0 To 19
                grid.Columns.Add("c" & c, "")
            Next
            Dim avisos As New List(Of String)
            Using CierraAvisos(avisos)
                Llama(frm, "agregar", CByte(0))
            End Using
            Assert.True(grid.Rows.Count = 1 AndAlso CStr(grid.Rows(0).Cells(7).Value) = "9486", String.Join(" | ", avisos))
        Finally
            COMERCIAL.OdbConnection.tipoMovimiento = movimiento
            borra()
        End Try
    End Sub
End Class
