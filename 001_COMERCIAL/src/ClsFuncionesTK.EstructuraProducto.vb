' Expands a product's optimal structure into one flat table of components, each with its quantity
' scaled to a requested production amount. The root rows are loaded first, and then a single pass
' walks the table while it keeps growing. Each unexploded component of kind 1, 2 or 4 is looked
' up, enriched with process data, marked as exploded, and its children are appended, so they are
' visited later in the same pass. Lookups go through ICLSdevuelveDts. Product names for error
' messages come from the table set chosen by OdbConnection.sTipoSistema.
Imports Newtonsoft.Json
Imports System.ServiceModel
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.Compatibility.VB6
Imports System.ServiceModel.Description
Imports System.Data.Odbc
Imports itextsharp.text.pdf
Imports itextsharp.text
Imports System.Net.Http
Imports System.IdentityModel.Tokens.Jwt

Partial Public Class ClsFuncionesTK

    ''' <summary>
    ''' Returns the exploded structure of cidproduo1B for cantidadProd units, optionally limited to
    ''' the root structure built on idMolde. Both ByRef arguments are only read here. Any exception
    ''' is shown in a message box, and whatever has been built so far is returned instead of being
    ''' rethrown.
    ''' </summary>
    Public Function EstructuraProducto(ByRef cidproduo1B As Integer, ByRef cantidadProd As Double, Optional ByVal valorPorcent As Double = 0.0, Optional ByVal idMolde As Integer = 0) As DataTable

        Dim DtsEstructura As DataTable
        ' Starts empty so that the no-structure branch and early exceptions still return a usable,
        ' column-less table rather than Nothing.
        Dim dts As DataTable = New DataTable

        Try
            ' Running counter written into SUFIJO. It goes up once for each non-4 component taken
            ' up for explosion, in the order the rows are visited, so a row whose structure lookup
            ' then fails still uses up a number.
            Dim Constante As Short = 0
            Dim Molde As String
            Dim optimo As String
            ' Picks the highest N_optimo among the product's root rows, which means those whose
            ' padre is '0'. This value chooses which root Codigo is exploded.
            optimo = ICLSdevuelveDts.DevuelveValor("MAX(N_optimo)", "estruc_producto", "WHERE idprodu01=" & cidproduo1B & " AND padre='0'", "S").Trim()
            ' Without a mold id, any root row with that optimum is taken. With one, the root must
            ' also match id_molde.
            If idMolde = 0 Then
                Molde = Trim(ICLSdevuelveDts.DevuelveValor("Codigo", "estruc_producto", " Where idprodu01=" & cidproduo1B & " and N_optimo=" & optimo & " AND padre='0'", "S"))
            Else
                Molde = Trim(ICLSdevuelveDts.DevuelveValor("Codigo", "estruc_producto", " Where idprodu01=" & cidproduo1B & " and N_optimo=" & optimo & " AND padre='0' and id_molde=" & idMolde, "S"))
            End If

            ' The lookup result is compared with the literal "NULL", which is the value treated
            ' here as no root structure found.
            If Molde <> "NULL" Then
                ' Loads every row sharing the root Codigo, sorted by Padre. The Codigo is
                ' quote-escaped because it is embedded inside a string literal.
                dts = ICLSdevuelveDts.DevuelveDTS("*", "ESTRUC_PRODUCTO", " WHERE Codigo='" & Replace(Molde, "'", "''") & "' ORDER BY PADRE ASC").Tables(0)
                Dim Column2 As DataColumn = New DataColumn()

                Dim Column3 As DataColumn = New DataColumn()
                Dim Column4 As DataColumn = New DataColumn()
                Dim Column5 As DataColumn = New DataColumn()
                Dim Column6 As DataColumn = New DataColumn()
                Dim Column7 As DataColumn = New DataColumn()
                Dim Column8 As DataColumn = New DataColumn()
                Dim Column9 As DataColumn = New DataColumn()
                Dim Column10 As DataColumn = New DataColumn()
                Dim Column11 As DataColumn = New DataColumn()
                Dim Column1 As DataColumn = New DataColumn()

                ' Working columns used by the explosion. CANTIDAD_U keeps the per-unit quantity
                ' after CANTIDAD is overwritten with the scaled total. EXPLOSION flags rows that
                ' are already expanded, and FACTORBAN flags a unit mismatch with the parent.
                dts.Columns.Add("CANTIDAD_U", Type.GetType("System.String"))
                dts.Columns.Add("SUFIJO", Type.GetType("System.String"))
                dts.Columns.Add("DISPONIBLE", Type.GetType("System.String"))
                dts.Columns.Add("RESERVADO", Type.GetType("System.String"))
                dts.Columns.Add("TOTALPROD", Type.GetType("System.Decimal"))
                dts.Columns.Add("CIDMOVIM01", Type.GetType("System.String"))
                dts.Columns.Add("EXPLOSION", Type.GetType("System.Boolean"))
                dts.Columns.Add("PASA_EXP", Type.GetType("System.Boolean"))
                dts.Columns.Add("SALIDA_ACT", Type.GetType("System.String"))
                dts.Columns.Add("IDENT", Type.GetType("System.String"))
                dts.Columns.Add("FACTORBAN", Type.GetType("System.String"))

                Dim cantidadHija As Decimal
                Dim cantidad As Decimal

                Dim padre As String
                Dim codigo As String
                Dim idproduto1 As String
                Dim pasa_exp As String
                Dim comp_mt As String
                Dim unidad As Short
                Dim unidadhija As Integer
                Dim n_optimo As Short
                Dim idprodu1 As Integer
                Dim Band As Byte
                Dim merma As Decimal
                Dim Hijos As DataTable
                Dim CantTotProd As Decimal

                For x = 0 To dts.Rows.Count - 1

                    ' Normalises the root rows so they count as explodable kind-1 components.
                    ' Their per-unit quantity is 1 and their total is the requested amount.
                    If Trim(dts.Rows(x).Item("Codigo")) = Molde Then
                        dts.Rows(x).Item("Padre") = "0"
                        dts.Rows(x).Item("Comp_mt") = "1"
                        dts.Rows(x).Item("cantidad") = cantidadProd * 1
                        dts.Rows(x).Item("cantidad_u") = "1"
                        dts.Rows(x).Item("EXPLOSION") = False
                        dts.Rows(x).Item("PASA_EXP") = False
                        dts.Rows(x).Item("SALIDA_ACT") = (0)
                        dts.Rows(x).Item("IDENT") = (0)
                        dts.Rows(x).Item("FACTORBAN") = (0)
                    End If
                Next

                ' The guard skips the Do loop when the table is empty. Otherwise z walks the rows
                ' while children are appended at the end, and the loop stops only once z catches
                ' up with the current row count.
                Dim z As Integer = 0
                If z <= dts.Rows.Count - 1 Then
                    Do
                        ' Only component kinds 1, 2 and 4 get expanded further. Rows coming from
                        ' the database have an empty EXPLOSION, so they qualify the same way as
                        ' rows explicitly set to False.
                        If (Trim(dts.Rows(z).Item("Comp_mt")) = "1" Or Trim(dts.Rows(z).Item("Comp_mt")) = "2" Or Trim(dts.Rows(z).Item("Comp_mt")) = "4") And dts.Rows(z).Item("Explosion").ToString <> "True" Then

                            If Trim(dts.Rows(z).Item("Comp_mt")) <> "4" Then
                                Constante += 1
                            End If
                            ' CANTIDAD_U holds the per-unit figure, and CANTIDAD holds the total
                            ' already scaled by the parent's production amount.
                            cantidadHija = CDbl(dts.Rows(z).Item("Cantidad_u"))
                            cantidad = CDbl(dts.Rows(z).Item("Cantidad"))
                            padre = Trim(dts.Rows(z).Item("Padre"))
                            codigo = Trim(dts.Rows(z).Item("Codigo"))
                            pasa_exp = Trim(dts.Rows(z).Item("Pasa_exp"))

                            idproduto1 = dts.Rows(z).Item("IDPRODU01")
                            unidad = dts.Rows(z).Item("UNIDAD")
                            comp_mt = dts.Rows(z).Item("COMP_MT")
                            ' An N_optimo of 0 on the row is read as optimum 1 for the structure
                            ' lookup below.
                            optimo = dts.Rows(z).Item("n_optimo")
                            If optimo = 0 Then
                                optimo = 1
                            End If

                            unidadhija = dts.Rows(z).Item("UNIDAD")

                            ' Only when the table holds a single row does the mold id narrow the
                            ' lookup, so every deeper component ignores idMolde. The final
                            ' argument differs between the two calls and is passed through
                            ' unchanged.
                            If dts.Rows.Count = 1 Then
                                If idMolde > 0 Then
                                    DtsEstructura = ICLSdevuelveDts.DevuelveDTS("Producto, Nombre, ID_Molde, Lineas, RH, Proceso, N_Optimo, Codigo, Peso_u, Peso_C, Rango, Unidad, idprodu01, COMP_MT", "estruc_producto", " Where idprodu01=" & idproduto1 & " and N_Optimo=" & optimo & " AND padre='0' and id_molde=" & idMolde, 0).Tables(0)
                                Else
                                    DtsEstructura = ICLSdevuelveDts.DevuelveDTS("Producto, Nombre, ID_Molde, Lineas, RH, Proceso, N_Optimo, Codigo, Peso_u, Peso_C, Rango, Unidad, idprodu01, COMP_MT", "estruc_producto", " Where idprodu01=" & idproduto1 & " and N_Optimo=" & optimo & " AND padre='0'", 9).Tables(0)
                                End If
                            Else
                                DtsEstructura = ICLSdevuelveDts.DevuelveDTS("Producto, Nombre, ID_Molde, Lineas, RH, Proceso, N_Optimo, Codigo, Peso_u, Peso_C, Rango, Unidad, idprodu01, COMP_MT", "estruc_producto", " Where idprodu01=" & idproduto1 & " and N_Optimo=" & optimo & " AND padre='0'", 0).Tables(0)
                            End If

                            ' If no root structure exists for this component, the else branch only
                            ' reports it. The row keeps EXPLOSION unset and gets no children.
                            If (DtsEstructura.Rows.Count < 1) = False Then
                                Dim nombre As String

                                Dim id_molde As Double
                                Dim lineas As Short
                                Dim rh As Double
                                Dim proceso As String
                                Dim ProductoHijo As String
                                Dim peso_u As Double
                                Dim peso_c As Double
                                Dim Rango As Double
                                Dim unidadM As Short

                                nombre = Trim(DtsEstructura.Rows(0).Item("Producto"))
                                id_molde = CInt(DtsEstructura.Rows(0).Item("ID_MOLDE"))
                                lineas = CInt(DtsEstructura.Rows(0).Item("LINEAS"))
                                rh = DtsEstructura.Rows(0).Item("RH")
                                proceso = Trim(DtsEstructura.Rows(0).Item("PROCESO"))
                                n_optimo = CInt(DtsEstructura.Rows(0).Item("N_OPTIMO"))
                                ProductoHijo = Trim(DtsEstructura.Rows(0).Item("CODIGO"))
                                peso_u = DtsEstructura.Rows(0).Item("PESO_U")
                                peso_c = DtsEstructura.Rows(0).Item("PESO_C")
                                Rango = DtsEstructura.Rows(0).Item("RANGO")

                                unidadM = CInt(DtsEstructura.Rows(0).Item("UNIDAD"))
                                ' Overwrites the value read from the row, so FACTORBAN further
                                ' down compares each child's UNIDAD with the unit of this
                                ' component's own structure root.
                                unidadhija = DtsEstructura.Rows(0).Item("UNIDAD")

                                ' A structure unit of 0 falls back to the unit stored on the
                                ' component row.
                                If unidadM = 0 Then
                                    unidadM = unidad
                                End If

                                idprodu1 = DtsEstructura.Rows(0).Item("idprodu01")

                                ' Explosion only continues when DevuelveBand reports a MERMA for
                                ' the component's process. Otherwise the else branch shows a
                                ' missing-process message and nothing is appended.
                                Band = ICLSdevuelveDts.DevuelveBand("MERMA", "PROCESOS", " Where Clave='" & Replace(proceso, "'", "''") & "'")
                                If Band > 0 Then
                                    merma = ICLSdevuelveDts.DevuelveValor("MERMA", "PROCESOS", " Where Clave='" & Replace(proceso, "'", "''") & "'", "S")
                                    ' Turns the process waste factor into an absolute quantity.
                                    ' For example, CANTIDAD 100 with MERMA 0.05 gives merma 5, so
                                    ' CantTotProd becomes 105.
                                    merma = merma * cantidad
                                    ' For a kind-4 row the inner loop always finds at least this
                                    ' row, so CantTotProd becomes cantidad plus merma whatever the
                                    ' sign of merma. The else branch adds merma only when it is
                                    ' positive.
                                    If comp_mt = "4" Then
                                        For x3 = 0 To dts.Rows.Count - 1
                                            If Trim(dts.Rows(x3).Item("Comp_mt")) = "4" Then
                                                CantTotProd = cantidad + merma
                                            End If
                                        Next
                                    Else
                                        If merma > 0 Then
                                            CantTotProd = cantidad + merma
                                        Else
                                            CantTotProd = cantidad
                                        End If
                                    End If

                                    dts.Rows(z).Item("Producto") = Trim(nombre)
                                    dts.Rows(z).Item("ID_MOLDE") = CType(id_molde, Integer)
                                    dts.Rows(z).Item("LINEAS") = CType(lineas, Integer)
                                    dts.Rows(z).Item("RH") = rh
                                    dts.Rows(z).Item("PROCESO") = Trim(proceso)
                                    dts.Rows(z).Item("N_OPTIMO") = CType(n_optimo, Integer)
                                    dts.Rows(z).Item("PESO_U") = peso_u
                                    dts.Rows(z).Item("PESO_C") = peso_c
                                    dts.Rows(z).Item("RANGO") = Rango
                                    dts.Rows(z).Item("CANTIDAD_U") = Convert.ToDouble(cantidadHija)
                                    ' Marking the row as exploded stops it from being expanded
                                    ' again if the loop meets it a second time.
                                    dts.Rows(z).Item("EXPLOSION") = True

                                    dts.Rows(z).Item("UNIDAD") = CType(unidadM, Double)

                                    ' Kind-4 components are exploded but take no SUFIJO number,
                                    ' which matches the counter skipping them.
                                    If dts.Rows(z).Item("COMP_MT") <> "4" Then
                                        dts.Rows(z).Item("SUFIJO") = CType(Constante, Integer)
                                    Else
                                        'NO AFECTA SUFIJO
                                    End If

                                    ' Children are the rows whose Padre equals this component's
                                    ' root Codigo. Sorting by Comp_mt descending fixes the order
                                    ' they are appended in, and therefore the order they are
                                    ' visited and given SUFIJO numbers.
                                    Hijos = ICLSdevuelveDts.DevuelveDTS("*", "ESTRUC_PRODUCTO", " WHERE Padre='" & Replace(ProductoHijo, "'", "''") & "' ORDER BY Comp_mt desc").Tables(0)

                                    ' These are the same working columns as the main table, so
                                    ' ImportRow can carry the values into dts.
                                    Hijos.Columns.Add("CANTIDAD_U", Type.GetType("System.String"))
                                    Hijos.Columns.Add("RESERVADO", Type.GetType("System.String"))
                                    Hijos.Columns.Add("PASA_EXP", Type.GetType("System.Boolean"))
                                    Hijos.Columns.Add("SUFIJO", Type.GetType("System.String"))
                                    Hijos.Columns.Add("DISPONIBLE", Type.GetType("System.String"))
                                    Hijos.Columns.Add("TOTALPROD", Type.GetType("System.Decimal"))
                                    Hijos.Columns.Add("CIDMOVIM01", Type.GetType("System.String"))
                                    Hijos.Columns.Add("EXPLOSION", Type.GetType("System.Boolean"))
                                    Hijos.Columns.Add("SALIDA_ACT", Type.GetType("System.String"))
                                    Hijos.Columns.Add("IDENT", Type.GetType("System.String"))
                                    Hijos.Columns.Add("FACTORBAN", Type.GetType("System.String"))

                                    If (Hijos.Rows.Count < 1) = False Then
                                        For Each dr As Object In Hijos.Rows
                                            Dim cantidadHijo As Double
                                            Dim cantidadTotal As Decimal
                                            ' Re-parents each child onto the exploded row's Codigo
                                            ' in place of the structure root's code.
                                            dr.Item("PADRE") = codigo
                                            ' Saves the per-unit quantity before CANTIDAD is
                                            ' scaled. In the example, a child with CANTIDAD 2
                                            ' keeps CANTIDAD_U 2.
                                            dr.Item("CANTIDAD_U") = dr.Item("CANTIDAD")

                                            dr.Item("PASA_EXP") = False
                                            dr.Item("EXPLOSION") = False
                                            dr.Item("SALIDA_ACT") = "0"
                                            dr.Item("IDENT") = "0"
                                            cantidadHijo = dr.Item("CANTIDAD")
                                            idproduto1 = dr.Item("IDPRODU01")

                                            ' Kinds 1 to 5 scale by the quantity including waste.
                                            ' In the example, 2 × 105 gives 210, stored in both
                                            ' CANTIDAD and TOTALPROD.
                                            If Trim(dr.Item("Comp_mt")) = "3" Or Trim(dr.Item("Comp_mt")) = "4" Or Trim(dr.Item("Comp_mt")) = "5" Then

                                                cantidadTotal = dr.Item("CANTIDAD") * CantTotProd
                                                dr.Item("CANTIDAD") = cantidadTotal
                                                dr.Item("TOTALPROD") = cantidadTotal

                                            End If

                                            If Trim(dr.Item("Comp_mt")) = "1" Or Trim(dr.Item("Comp_mt")) = "2" Then
                                                cantidadTotal = dr.Item("CANTIDAD") * CantTotProd
                                                dr.Item("CANTIDAD") = cantidadTotal
                                                dr.Item("TOTALPROD") = cantidadTotal
                                            End If

                                            ' Kind 6 scales by the quantity without waste. In the
                                            ' example, 2 × 100 gives 200.
                                            If Trim(dr.Item("Comp_mt")) = "6" Then
                                                cantidadTotal = dr.Item("CANTIDAD") * cantidad
                                                dr.Item("CANTIDAD") = cantidadTotal
                                                dr.Item("TOTALPROD") = cantidadTotal

                                            End If

                                            ' FACTORBAN is 0 when the child's unit equals the
                                            ' parent structure's unit and 1 otherwise.
                                            If unidadhija = dr.item("UNIDAD") Then
                                                dr.item("FACTORBAN") = 0
                                            Else
                                                dr.item("FACTORBAN") = 1

                                            End If

                                        Next
                                    End If

                                    ' Appending the children to dts is what lets the outer Do loop
                                    ' visit and explode them on later passes.
                                    For xa As Integer = 0 To Hijos.Rows.Count - 1
                                        dts.ImportRow(Hijos.Rows(xa))
                                    Next

                                Else
                                    ' The product name comes from the table set matching the
                                    ' configured system type. idprodu1 is the id read from the
                                    ' structure root.
                                    Dim nombreProd As String
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        nombreProd = Trim(ICLSdevuelveDts.DevuelveValor("cnombrep01", "Mgw10005", " Where Cidprodu01=" & idprodu1, "S"))
                                    ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                        nombreProd = Trim(ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", " Where CIDPRODUCTO=" & idprodu1, "S"))

                                    Else
                                        nombreProd = Trim(ICLSdevuelveDts.DevuelveValor("ProductName", "orgProduct", " Where ProductID=" & idprodu1, "S"))
                                    End If

                                    ' Reports the missing process and lets the loop continue with
                                    ' the next row.
                                    Call MessageBox.Show("El producto: " & nombreProd & ControlChars.Cr & "No tiene un proceso asignado")
                                End If
                            Else
                                idproduto1 = CInt(idproduto1)
                                Dim Wnombre As String

                                ' Here the AdminPAQ branch reads the product code (Ccodigop01),
                                ' while the other two read a product name.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    Wnombre = Trim(ICLSdevuelveDts.DevuelveValor("Ccodigop01", "Mgw10005", " Where CIDPRODU01=" & idproduto1, "S"))
                                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                    Wnombre = Trim(ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", " Where CIDPRODUCTO=" & idproduto1, "S"))

                                Else
                                    Wnombre = Trim(ICLSdevuelveDts.DevuelveValor("ProductName", "orgProduct", " Where ProductID=" & idproduto1, "S"))
                                End If

                                ' Reports a component with no optimal structure and continues with
                                ' the next row, so the returned table can be partly exploded.
                                Call MessageBox.Show("No Existe la estructura optima. Del producto: " & Wnombre & ControlChars.Cr & "Comunicarlo a su área de Ingenieria")

                            End If

                        End If

                        z += 1
                    Loop Until dts.Rows.Count = z
                End If
            Else
                ' Shown when no root structure was found, and the empty table from above is
                ' returned.
                Call MessageBox.Show("El producto no cuenta con estructura")
            End If

        Catch ex As Exception

            ' The error is only displayed, and execution falls through to return the partially
            ' built table.
            MessageBox.Show(ex.Message)
        End Try

        ' Rows that were exploded, rows that are leaf components and rows whose lookups failed are
        ' all returned together in the same table.
        Return dts
    End Function

End Class
