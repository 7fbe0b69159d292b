' Expands one level of a product structure and recurses into its sub-structures, copying each
' child row it processes into the caller's TEMP_PROD table. Rows whose Padre matches the given
' code are read from ESTRUC_PRODUCTO, and their quantities are scaled by the parent requirement.
' Component rows (Comp_mt 1, 2 or 4) that pass the Explosion test are resolved to their own root
' structure and expanded, with their scaled quantity as the new requirement. The class fields
' dCantPadre, iNumero and iContNivel are shared by all recursive calls, so subgroup numbers and
' level suffixes keep growing across the whole expansion.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Partial Public Class ClsFuncionesTK

    Private Sub estructuraHijo(ByRef TEMP_PROD As DataTable, ByVal CODIGO_B As String, ByVal CODIGO_PADRE As String, ByVal CANTIDAD_T As Decimal, ByVal MP_REQUERIDA As Decimal, ByVal SUFIJO_C As Integer, ByVal P As Integer)
        Try
            Dim dtProducto As DataTable
            ' The extra constant columns give each fetched row the working fields filled in below.
            ' Padre is escaped by doubling quotes, and rows arrive in descending Comp_mt order.
            dtProducto = ICLSdevuelveDts.DevuelveDTS("*," & _
                                                     "'' CANTIDAD_U ," & _
                                                     "0 RESERVADO ," & _
                                                     "0 PASA_EXP ," & _
                                                     "'' SUFIJO ," & _
                                                     "0 DISPONIBLE," & _
                                                     "0.0 TOTALPROD ," & _
                                                     "'' CIDMOVIM01 , " & _
                                                     "0 EXPLOSION," & _
                                                     "'' SALIDA_ACT," & _
                                                     "'' IDENT ," & _
                                                     "'' FACTORBAN," & _
                                                     "0 grupo," & _
                                                     "0 subgrupo", "ESTRUC_PRODUCTO", _
                                                      " WHERE Padre='" & Replace(CODIGO_B, "'", "''") & "' ORDER BY Comp_mt desc").Tables(0)

            Dim Nodo As Integer
            Dim ctrl_row As Integer = 0
            For Each ROW As DataRow In dtProducto.Rows
                ' Each row is re-parented to CODIGO_PADRE, the code of the row being expanded, and
                ' its original per-unit CANTIDAD is kept in CANTIDAD_U before scaling.
                ROW.Item("PADRE") = CODIGO_PADRE
                ROW.Item("CANTIDAD_U") = ROW.Item("CANTIDAD")
                ROW.Item("PASA_EXP") = CBool(0)
                ROW.Item("EXPLOSION") = CBool(1)
                ROW.Item("SALIDA_ACT") = "0"
                ROW.Item("IDENT") = "0"
                ROW.Item("SUFIJO") = SUFIJO_C
                ROW.Item("grupo") = P

                Dim dCantidad As Double = ROW.Item("CANTIDAD")
                Dim CodP As String = ROW.Item("IDPRODU01")

                Dim TOTAL_MP As Decimal = 0
                dCantPadre = ROW.Item("CANTIDAD")

                '20220106 SE CAMBIA EL DISPONIBLE POR LA CANTIDAD PARA QUE LOS HIJOS DE LOS MALLADOS REALMENTE CALCULEN BIEN LAS MPS
                If Trim(ROW.Item("Comp_mt")) = "3" Or Trim(ROW.Item("Comp_mt")) = "4" Or Trim(ROW.Item("Comp_mt")) = "5" Then
                    ' Types 1 to 5 multiply the per-unit quantity by the parent requirement; for
                    ' example, a row with CANTIDAD 0.5 under a requirement of 10 ends with
                    ' CANTIDAD and TOTALPROD of 5.
                    TOTAL_MP = ROW.Item("CANTIDAD") * MP_REQUERIDA
                    ROW.Item("CANTIDAD") = TOTAL_MP
                    ROW.Item("TOTALPROD") = TOTAL_MP
                End If

                If (Trim(ROW.Item("Comp_mt")) = "1" Or Trim(ROW.Item("Comp_mt")) = "2") Then
                    TOTAL_MP = ROW.Item("CANTIDAD") * MP_REQUERIDA
                    ROW.Item("CANTIDAD") = TOTAL_MP
                    ROW.Item("TOTALPROD") = TOTAL_MP
                End If

                Nodo = ROW.Item("UNIDAD")
                ' dCantPadre is read again after scaling, so it holds the scaled quantity that
                ' becomes the children's requirement. Type 6 rows instead scale by CANTIDAD_T,
                ' which is passed unchanged through every level.
                dCantPadre = ROW.Item("CANTIDAD")
                If Trim(ROW.Item("Comp_mt")) = "6" Then
                    TOTAL_MP = ROW.Item("CANTIDAD") * CANTIDAD_T
                    ROW.Item("CANTIDAD") = TOTAL_MP
                    ROW.Item("TOTALPROD") = TOTAL_MP
                End If
                If Nodo = ROW.Item("UNIDAD") Then
                    ROW.Item("FACTORBAN") = 1
                Else
                    ROW.Item("FACTORBAN") = 100
                End If

                Dim sClave As String = Nothing

                If (Trim(ROW.Item("Comp_mt")) = "1" Or Trim(ROW.Item("Comp_mt")) = "2" Or Trim(ROW.Item("Comp_mt")) = "4") And ROW.Item("Explosion").ToString <> "True" Then
                    ' The child product's own root structure (padre='0') supplies its process key
                    ' and id_molde.
                    sClave = ICLSdevuelveDts.DevuelveValor("proceso", "estruc_producto", "where idprodu01=" & Trim(ROW.Item("idprodu01")) & " and padre='0'", "S").Trim
                    Dim Nodo_C As Integer = CInt(ICLSdevuelveDts.DevuelveValor("id_molde", "estruc_producto", "where idprodu01=" & Trim(ROW.Item("idprodu01")) & " and padre='0'", "I").Trim)

                    ' An id_molde of 0 ends the whole call after the message, so this row is not
                    ' imported and the remaining sibling rows are not processed.
                    If Nodo_C = 0 Then
                        MsgBox("El producto " & ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "where CIDPRODUCTO=" & _
                        ROW.Item("idprodu01"), "S").Trim & " es una materia prima y lo asignaste a un componente o mezcla")
                        Exit Sub
                    Else
                        ROW.Item("id_molde") = Nodo_C
                        ROW.Item("proceso") = sClave
                        ' SUFIJO_C is a by-value parameter, so the increment affects only this
                        ' call and later siblings. subgrupo comes from the shared iNumero,
                        ' stepping by 10 across all levels (10, 20, 30…), and becomes the child
                        ' level's grupo.
                        SUFIJO_C += 1
                        ROW.Item("SUFIJO") = SUFIJO_C
                        ROW.Item("EXPLOSION") = CBool(1)

                        Dim rn As New Random
                        iNumero += 10
                        ROW.Item("subgrupo") = iNumero
                    End If
                End If

                ' ctrl_row advances in step with the For Each, so this imports the current row,
                ' with every value set above, into TEMP_PROD.
                TEMP_PROD.ImportRow(dtProducto.Rows(ctrl_row))

                If (Trim(ROW.Item("Comp_mt")) = "1" Or Trim(ROW.Item("Comp_mt")) = "2" Or Trim(ROW.Item("Comp_mt")) = "4") And ROW.Item("Explosion").ToString <> "True" Then
                    ' The next level searches under the child's root structure code and writes
                    ' this row's Codigo as the parent of the grandchildren.
                    CODIGO_B = ICLSdevuelveDts.DevuelveValor("codigo", "estruc_producto", "where idprodu01=" & Trim(ROW.Item("idprodu01")) & " and padre='0'", "S").Trim
                    CODIGO_PADRE = ROW.Item("Codigo").ToString.Trim
                    MP_REQUERIDA = dCantPadre
                    Dim Merma As Decimal = ICLSdevuelveDts.DevuelveValor("MERMA", "PROCESOS", " Where Clave='" & Replace(sClave, "'", "''") & "'", "I")
                    Merma = 0
                    If Trim(ROW.Item("Comp_mt")) = "4" Then
                        For i As Integer = 0 To TEMP_PROD.Rows.Count - 1
                            If Trim(TEMP_PROD.Rows(i).Item("Comp_mt")) = "4" Then
                                MP_REQUERIDA = Decimal.Add(CANTIDAD_T, Merma)
                            End If
                        Next
                    Else
                        If Merma > 0 Then
                            MP_REQUERIDA = Decimal.Add(TOTAL_MP, Merma)
                        Else
                            MP_REQUERIDA = dCantPadre
                        End If
                    End If
                    ' The requirement passed down ends as dCantPadre, the scaled quantity of this
                    ' row.
                    MP_REQUERIDA = dCantPadre

                    ' Continuing the example, the children of the 5-unit component have their
                    ' quantities multiplied by 5.
                    Call estructuraHijo(TEMP_PROD, CODIGO_B, CODIGO_PADRE, CANTIDAD_T, MP_REQUERIDA, SUFIJO_C, ROW.Item("subgrupo"))

                    ' Restores CODIGO_PADRE to the code passed into this call, then scans
                    ' TEMP_PROD downward to index 8. The last assignment wins, so MP_REQUERIDA
                    ' takes CANTIDAD from the lowest-index row at or above 8 whose second column
                    ' equals that code.
                    CODIGO_PADRE = ROW.Item("PADRE").ToString.Trim
                    Dim iFila As Integer = TEMP_PROD.Rows.Count
                    For i As Integer = iFila - 1 To 8 Step -1
                        If CODIGO_PADRE = TEMP_PROD(i).Item(1).ToString.Trim Then
                            MP_REQUERIDA = TEMP_PROD(i).Item("CANTIDAD")
                        End If
                    Next
                    ' After an expansion, later siblings take their suffix from the shared level
                    ' counter.
                    iContNivel += 1
                    SUFIJO_C = iContNivel
                End If
                ctrl_row += 1
            Next
        Catch ex As Exception
            ' Errors are shown and swallowed; rows already imported stay in TEMP_PROD.
            MsgBox(ex.Message)
        End Try

    End Sub

End Class
