' Prepares the bill-of-materials explosion for the product and quantity typed on the form.
' cargarExplosion first clears the BOM vectors, then finds the unit of the product's optimal
' structure for the current iIdMolde. It looks up the product's base unit in the schema chosen by
' sTipoSistema and, when the two units differ, multiplies the quantity by the stored conversion
' factor. It then calls estructura with the product id, reporting progress through
' Mensajes/Mensaje and locking or unlocking the form's controls.
Partial Public Class FrmIng13
    Inherits System.Windows.Forms.Form

#Region "Estructuras"

    Private Sub cargarExplosion()

        ' LimpiaVectoresBOM runs before any lookup, so it happens even when the method later exits
        ' early.
        LimpiaVectoresBOM()

        Try

            Dim dCantidad As Double
            Dim iIdProducto As Integer
            Dim sUnidadEstructura As String
            Dim dFactorEstructura As String
            Dim iUnidadBase As Integer


            ICLSLlenaControl.Mensaje(Mensajes, Mensaje,
                "Procesando estructura ....", 0)

            ' Both text boxes are converted implicitly; non-numeric text throws and ends in the
            ' Catch below.
            dCantidad = txtCantidad.Text
            iIdProducto = txtIdProd.Text


            ' Only the root row (PADRE='0') flagged optimal (N_OPTIMO=1) for this mold is read; an
            ' empty result or "NULL" means no such structure.
            sUnidadEstructura = ICLSDevuelveDts.DevuelveValor(
            "unidad", "estruc_producto", "where idprodu01=" & iIdProducto & " AND PADRE='0' AND N_OPTIMO=1 and id_molde=" & iIdMolde, "I"
             )


            If sUnidadEstructura = "" Or sUnidadEstructura = "NULL" Then

                ICLSLlenaControl.Mensaje(Mensajes, Mensaje,
                "No existe una estructura optima para este producto...", 2)

                Exit Sub

            End If

            ' The round trip through CInt normalises the text, e.g. " 05" becomes "5", before it
            ' is used in SQL and comparisons.
            sUnidadEstructura = CInt(sUnidadEstructura)


            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                iUnidadBase = ICLSDevuelveDts.DevuelveValor(
            "M5.CIDUNIDA01", "MGW10005 M5", " Where cidprodu01=" & iIdProducto, "I")

            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                iUnidadBase = ICLSDevuelveDts.DevuelveValor(
            "M5.CIDUNIDADBASE", "admProductos M5", " Where CIDPRODUCTO=" & iIdProducto, "I")

            Else

                iUnidadBase = ICLSDevuelveDts.DevuelveValor(
            "er.ComboID", "engRefCombo er inner join orgProduct op on er.ItemValue = op.Unit", " Where  op.ProductID =" & iIdProducto, "I")

            End If


            ' The string unit is compared numerically with the integer base unit.
            If sUnidadEstructura <> iUnidadBase Then

                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    dFactorEstructura = ICLSDevuelveDts.DevuelveValor(
                "CFACTORC01", "MGW10027", "WHERE CIDUNIDAD2=" & sUnidadEstructura & " AND CIDUNIDAD1=" & iUnidadBase, "S"
                )
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dFactorEstructura = ICLSDevuelveDts.DevuelveValor(
                "CFACTORCONVERSION", "admConversionesUnidad", "WHERE CIDUNIDAD2=" & sUnidadEstructura & " AND CIDUNIDAD1=" & iUnidadBase, "S"
                )
                Else
                    ' This schema relates units by name, so both unit ids are first mapped to
                    ' their ProductUnits ItemValue before UnitQty2 is read.
                    Dim Unit2, Unit1 As String
                    Unit1 = ICLSDevuelveDts.DevuelveValor(
                "ItemValue", "engRefCombo", "WHERE CboGroupName = 'ProductUnits' and ComboID=" & sUnidadEstructura, "S"
                )
                    Unit2 = ICLSDevuelveDts.DevuelveValor(
                "ItemValue", "engRefCombo", "WHERE CboGroupName = 'ProductUnits' and ComboID=" & iUnidadBase, "S"
                )
                    dFactorEstructura = ICLSDevuelveDts.DevuelveValor(
                "UnitQty2", "orgProductUnitConversion", "WHERE Unit1='" & Unit1 & "' AND Unit2='" & Unit2 & "'", "S"
                )
                End If


                ' Without a factor the user is warned, the controls stay locked and estructura is
                ' never reached.
                If dFactorEstructura = "" Or dFactorEstructura = "NULL" Then

                    MessageBox.Show("La unidad de medida seleccionada en la estructura no corresponde a ninguna relacionada en AdminPaq" &
                    vbCr & vbCr & "Modifique la unidad de medida de la estructura o genere su factor de conversión en AdminPaq",
                        "Atención",
                        MessageBoxButtons.OK, MessageBoxIcon.Information
                        )


                    ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 20)

                    ICLSLlenaControl.BloqueaControl(Me,
                                                    True)

                    Exit Sub

                End If


                ' The text factor converts implicitly: quantity 10 with factor "12" gives 120.
                dCantidad *= dFactorEstructura

            End If

            If Me.txtIdProd.Text = "" Then Exit Sub


            Call estructura(iIdProducto)

            ICLSLlenaControl.Mensaje(Mensajes, Mensaje,
                "", 3)

            ICLSLlenaControl.BloqueaControl(Me,
                False)

        Catch ex As Exception

            ' Only the message is shown here; BloqueaControl is not called on this path.
            MessageBox.Show(ex.Message)

        End Try

    End Sub

#End Region


End Class
