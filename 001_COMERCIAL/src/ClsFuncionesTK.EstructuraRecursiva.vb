' Builds a product's structure as a DataTable. It finds the top-level structure code for a product
' and mold, and loads that code's root rows with extra working columns. It then sets the root
' rows' quantities and passes each qualifying component row to estructuraHijo. Class fields
' iNumero, iContNivel and dCantPadre are reset or set along the way, so other members of the class
' see that state. Problems are shown to the user in message boxes, and LiteralSql escapes text
' values placed in the query strings.
Imports System.Data.OleDb
Imports System.Security.Cryptography
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports Newtonsoft.Json

Partial Public Class ClsFuncionesTK


    ''' <summary>
    ''' Returns the filled table, or Nothing when no structure is found or when an exception is
    ''' caught and shown.
    ''' </summary>
    Function EstructuraProductoRecursiva(ByRef cidproduo1B As Integer,
                                         ByRef cantidadProd As Double, ByRef idMolde As Integer) As DataTable

        Try
            Dim dataTable As DataTable
            Dim Dts As DataSet
            Dim sNoParteProd As String
            Dim ix As Int32
            Dim iCom As Int32
            Dim sCodigoProdC As String
            Dim dCantidadProd As Decimal
            Dim iUnidad As Integer
            Dim sCveProceso As String
            Dim dCveMerma As Decimal
            Dim iGetId As Integer
            Dim sUni As String
            Dim iBand As Byte
            Dim sIdProd01 As String
            Dim dCantidadTotal As Decimal
            Dim iNivel As Short

            Dim sTE As String

            iNivel = 1
            iNumero = 0
            ' The highest N_optimo among the product's root rows selects the version, and the next
            ' query picks that version's code for the given mold.
            sNoParteProd = ICLSdevuelveDts.DevuelveValor("MAX(N_optimo)", "estruc_producto", "WHERE idprodu01=" & cidproduo1B & " AND padre='0'", "S").Trim
            sCodigoProdC = Trim(ICLSdevuelveDts.DevuelveValor("Codigo", "estruc_producto", " Where idprodu01=" & cidproduo1B & " and N_optimo=" & sNoParteProd & " AND padre='0' and id_molde=" & idMolde, "S"))

            ' DevuelveValor's result is compared with the text "NULL" to tell whether a structure
            ' code was found.
            If sCodigoProdC <> "NULL" Then
                ' The literal columns add working fields to every row, such as EXPLOSION, SUFIJO,
                ' TOTALPROD and subgrupo (default 1), which are filled in or read further down.
                Dts = ICLSdevuelveDts.DevuelveDTS("*,'' CANTIDAD_U ,0 RESERVADO ,0 PASA_EXP ,'' SUFIJO ,0 DISPONIBLE,0.0 TOTALPROD ,'' CIDMOVIM01 , 0 EXPLOSION,'' SALIDA_ACT,'' IDENT ,'' FACTORBAN,0 grupo,1 subgrupo", "ESTRUC_PRODUCTO", " WHERE" &
                                                  " Codigo='" & LiteralSql(sCodigoProdC) & "' and padre='0' ORDER BY PADRE ASC")
                dataTable = Dts.Tables(0)
                ' Root rows get the requested quantity (cantidadProd 5 gives cantidad 5) and
                ' EXPLOSION True, so the next loop does not process them as components.
                For ix = 0 To dataTable.Rows.Count - 1
                    If Trim(dataTable.Rows(ix)("Codigo")) = sCodigoProdC Then
                        dataTable.Rows(ix)("Padre") = "0"
                        dataTable.Rows(ix)("Comp_mt") = "1"
                        dataTable.Rows(ix)("cantidad") = cantidadProd * 1
                        dataTable.Rows(ix)("cantidad_u") = "1"
                        dataTable.Rows(ix)("EXPLOSION") = True
                        dataTable.Rows(ix)("PASA_EXP") = True
                        dataTable.Rows(ix)("SALIDA_ACT") = ""
                        dataTable.Rows(ix)("IDENT") = ""
                        dataTable.Rows(ix)("FACTORBAN") = 0
                    End If
                Next

                ' The upper bound is evaluated once when the loop starts, so only rows present at
                ' that moment are visited. Only unexploded rows of Comp_mt 1, 2 or 4 are handled.
                For iCom = 0 To dataTable.Rows.Count - 1
                    If (Trim(dataTable.Rows(iCom)("Comp_mt")) = "1" Or Trim(dataTable.Rows(iCom)("Comp_mt")) = "2" Or Trim(dataTable.Rows(iCom)("Comp_mt")) = "4") And dataTable.Rows(iCom)("Explosion").ToString <> "True" Then
                        ' Type 4 rows keep the current level. Starting from 1, two qualifying type
                        ' 1 rows get levels 2 and 3, which are stored in SUFIJO and iContNivel.
                        If Trim(dataTable.Rows(iCom)("Comp_mt")) <> "4" Then
                            iNivel += 1
                        End If


                        dCantidadProd = CDbl(dataTable.Rows(iCom)("Cantidad"))
                        sCodigoProdC = Trim(dataTable.Rows(iCom)("Codigo"))
                        sIdProd01 = dataTable.Rows(iCom)("IDPRODU01")
                        sTE = dataTable.Rows(iCom)("COMP_MT")
                        sNoParteProd = dataTable.Rows(iCom)("n_optimo")
                        dataTable.Rows(iCom)("SUFIJO") = iNivel
                        iContNivel = iNivel
                        ' An N_optimo of 0 is treated as 1.
                        If sNoParteProd = 0 Then
                            sNoParteProd = 1
                        End If

                        iUnidad = dataTable.Rows(iCom)("UNIDAD")
                        sCveProceso = Trim(dataTable.Rows(iCom)("PROCESO"))
                        sUni = Trim(dataTable.Rows(iCom)("CODIGO"))
                        iGetId = dataTable.Rows(iCom)("idprodu01")

                        ' A zero MERMA flag for the row's process means it has no process, and the
                        ' else branch reports the product by name instead of passing it on.
                        iBand = ICLSdevuelveDts.DevuelveBand("MERMA", "PROCESOS", " Where Clave='" & LiteralSql(sCveProceso) & "'")

                        If iBand > 0 Then
                            dCveMerma = CDec(ICLSdevuelveDts.DevuelveValor("MERMA", "PROCESOS", " Where Clave='" & LiteralSql(sCveProceso) & "'", "S"))
                            dCveMerma = 0
                            If sTE = "4" Then
                                For ien As Integer = 0 To dataTable.Rows.Count - 1
                                    If Trim(dataTable.Rows(ien)("Comp_mt")) = "4" Then
                                        dCantidadTotal = dCantidadProd + dCveMerma
                                    End If
                                Next
                            Else
                                If dCveMerma > 0 Then
                                    dCantidadTotal = dCantidadProd + dCveMerma
                                Else
                                    dCantidadTotal = dCantidadProd
                                End If
                            End If
                            ' The parent quantity is kept in dCantPadre before the table, codes,
                            ' quantities, level and the row's subgrupo are passed to
                            ' estructuraHijo.
                            dCantPadre = Convert.ToDouble(dCantidadProd)
                            estructuraHijo(dataTable, sUni, sCodigoProdC, dCantidadProd, dCantidadTotal, iNivel, CInt(dataTable.Rows(iCom)("subgrupo")))
                        Else
                            Dim codProd As String
                            ' The product-name table depends on OdbConnection.sTipoSistema. Any
                            ' value other than the two named systems uses orgProduct.
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                codProd = Trim(ICLSdevuelveDts.DevuelveValor("cnombrep01", "Mgw10005", " Where Cidprodu01=" & iGetId, "S"))
                            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                                codProd = Trim(ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", " Where CIDPRODUCTO=" & iGetId, "S"))
                            Else
                                codProd = Trim(ICLSdevuelveDts.DevuelveValor("ProductName", "orgProduct", " Where ProductID=" & iGetId, "S"))
                            End If
                            MessageBox.Show("El producto: " & codProd & vbCr & "No tiene un proceso asignado")
                        End If
                    End If
                Next

                Return dataTable

            Else
                MessageBox.Show("El producto no cuenta con estructura")
                Return Nothing
            End If

        Catch ex As Exception
            ' After the message the function ends without a Return, so the caller receives
            ' Nothing.
            MessageBox.Show(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal; A'B becomes A''B,
    ''' and Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function LiteralSql(ByVal valor As String) As String
        If valor Is Nothing Then
            Return valor
        End If
        Return valor.Replace("'", "''")
    End Function


End Class
