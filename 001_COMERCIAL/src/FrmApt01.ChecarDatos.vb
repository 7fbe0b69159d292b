' Checks a finished-production capture before it is saved, then calls agregar with a mode number
' (1, 2, 3 or 5) or stops with a message. For an "Entrada" movement it reads the product's costing
' method, whether the product is a parent in subproducto, and several tblconfiguraciontk flags,
' then compares txtCant against txtCantProd or txtCantRes. Some paths need a password through
' AutorizaProceso. Other movement types go straight to agregar(1). The wait cursor is set first
' and always restored in Finally.
Imports System.Data.SqlClient

Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub checarDatos()
        Try
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor()
            If tipoMovimiento = "Entrada" Then
                ' The column and table names depend on sTipoSistema. Single quotes in the product
                ' code are doubled so the code stays inside the SQL literal.
                Dim metodoCosteo As Integer = iclsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "CMETODOC01", "CMETODOCOSTEO"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(sTipoSistema = "AdminPAQ", "where CCODIGOP01='", "where CCODIGOPRODUCTO='") & TxtProd.Text.Replace("'", "''") & "'", "I")


                ' Or evaluates both comparisons. A product with either costing method is rejected;
                ' the Return still passes through Finally, so the cursor is reset.
                If metodoCosteo = ExisteConfig.PEPS1 Or metodoCosteo = ExisteConfig.PROMEDIO Then
                    MsgBox("El método de costeo de este producto es inválido", MsgBoxStyle.Critical)
                    Return
                End If
                ' Any result other than the text "NULL" sends the product down the parent-product
                ' path.
                If iclsDevuelveDts.DevuelveValor("idprodpadr", "subproducto", "WHERE idprodpadr=" & idprod, "S") <> "NULL" Then
                    Dim TipoControl As String 'Si es de tipo serie (10), lote (20) lote-serie (30), fecha caducidad (40), lote-caducidad (50)
                    If sTipoSistema = "AdminPAQ" Then
                        TipoControl = iclsDevuelveDts.DevuelveValor("CCONTROL01", "mgw10005", "where CCODIGOP01='" & TxtProd.Text.Replace("'", "''") & "'", "S").Trim()
                    Else
                        If sTipoSistema = "LORLEREL I COMERCIAL" Then
                            TipoControl = iclsDevuelveDts.DevuelveValor("CCONTROLEXISTENCIA", "admProductos", "where CCODIGOPRODUCTO='" & TxtProd.Text.Replace("'", "''") & "'", "S").Trim()
                        Else
                            ' Assigning the integer 0 to a String stores "0", which fails the "20"
                            ' test, so these systems always end at agregar(2).
                            TipoControl = 0
                        End If
                    End If
                    ' Only lot control ("20") opens the layer panel; every other code, including
                    ' series or expiry control, goes to agregar(2).
                    If TipoControl = "20" Then
                        ' Only the X position changes, so the panel sits to the right of
                        ' pnlSubProd when that panel is shown.
                        If pnlSubProd.Visible = True Then
                            pnlCapasMulti.Location = New Point(290, 197)
                        Else
                            pnlCapasMulti.Location = New Point(1, 197)
                        End If
                        pnlCapasMulti.Visible = True
                        grbDetalle.Enabled = True
                        grbEncabezado.Enabled = True
                        tstMenu.Enabled = True
                        cSerieM.Visible = False
                        cPedimentoM.HeaderText = "Lote Operat"
                        cFechaM.HeaderText = "Lote Prod."
                        cLoteM.HeaderText = "Lote Comercial"
                        ' The trimmed text is converted to Boolean implicitly; a value that can't
                        ' convert throws, and the Catch rethrows it.
                        If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=67 and ctipodoc=102", "S").Trim() Then
                            cFechaM.Visible = True
                            cLoteM.Visible = True
                        Else
                            cFechaM.Visible = False
                            cLoteM.Visible = False
                        End If
                        cPedimentoM.Visible = False
                        cFechaM.ReadOnly = True
                        cPedimentoM.ReadOnly = True
                        cFabricacionM.Visible = True
                        cFabricacionM.ReadOnly = False
                        cCaducidadM.Visible = True
                        cCaducidadM.ReadOnly = False
                        cDisponibleM.Visible = True
                        cSelecMulti.Visible = True
                        tsbMasivoCarga.Visible = True
                        ' Later assignments decide the final state: cFabricacionM ends read-only
                        ' and cCaducidadM stays editable.
                        cLoteM.ReadOnly = True
                        cFabricacionM.ReadOnly = True
                        cCaducidadM.ReadOnly = False
                        cCantidadM.Visible = True
                        lblTitCapa.Text = "Asignación de serie y lote"
                        ' Seeds one row: the order number in the second cell, today's date twice
                        ' as dd/MM/yyyy, "1" in the eighth cell and an image resource last.
                        dgvCapaMulti.Rows.Add({"", txtOrdProd.Text, "", "", Now.Date.ToString("dd/MM/yyyy"), Now.Date.ToString("dd/MM/yyyy"), "", "1", "", "", My.Resources.nada})
                    Else
                        agregar(2)
                    End If
                Else
                    ' Read once here and reused in both checks below and again in the
                    ' produced-quantity test.
                    Dim hayConfigEP1 As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc = 110 and ident= 35", "S")
                    ' And is not short-circuiting, so the second flag is read even when
                    ' hayConfigEP1 is False. With both flags set, agregar(3) runs with no quantity
                    ' checks.
                    If hayConfigEP1 And CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ctipodoc = 102 and ident= 41", "S")) Then
                        agregar(3)
                    ElseIf hayConfigEP1 And CDbl(txtCant.Text) < CDbl(txtCantProd.Text) Then
                        If txtPwd.Text <> "" Then
                            ' Result 1 authorises process 3, 2 means no privileges, and anything
                            ' else is treated as a wrong password.
                            Select Case iclsLlenaControl.AutorizaProceso(txtPwd.Text, 3)
                                Case 1
                                    agregar(3)
                                Case 2
                                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación")
                                Case Else
                                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta")
                            End Select
                        Else
                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Introduzca la contraseña")
                        End If
                    Else
                        Dim ValidaUPP As Boolean = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S")
                        If ValidaUPP Then
                            ' Only the entered quantity is rounded, to iDecimalesUnidades
                            ' decimals. With 2 decimals, 10.004 becomes "10.00", then 10.0, which
                            ' matches a planned 10.
                            Dim Cant As Double = FormatNumber(CDbl(txtCant.Text), iDecimalesUnidades, TriState.True, TriState.False, TriState.False)
                            Dim CantApT As Double = CDbl(txtCantProd.Text)
                            If (Cant = CantApT) = False Then
                                MsgBox("No se permite capturar un valor diferente al que aparece en el campo cantidad a producir: " & CantApT, MsgBoxStyle.Information)
                                Return
                            End If
                        Else
                            ' Every branch of this Select returns. Code below it therefore runs
                            ' only when the quantity does not exceed txtCantRes, or after the
                            ' equality check above passes.
                            If CDbl(txtCant.Text) > CDbl(txtCantRes.Text) Then
                                Select Case iclsLlenaControl.AutorizaProceso(txtPwd.Text, 5)
                                    Case ExisteConfig.Existe
                                        agregar(5)
                                        Return
                                    Case ExisteConfig.SinPrivilegios
                                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación")
                                        Return
                                    Case Else
                                        iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta")
                                        Return
                                End Select
                            End If
                        End If
                        ' Empty boxes become "0" so the CDbl conversions below don't fail.
                        If txtCantProd.Text = "" Then
                            txtCantProd.Text = "0"
                        End If
                        If txtCant.Text = "" Then
                            txtCant.Text = "0"
                        End If
                        ' Or reads the configuration even when hayConfigEP1 is already True.
                        ' Example: planned 10, entered 8 needs a password for process 1; entered
                        ' 10 or 12 goes straight to agregar(1).
                        If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", " WHERE Ctipodoc=101 AND ident=34", "S")) Or hayConfigEP1 Then 'Si valida cant. producida
                            If CDbl(txtCant.Text) >= CDbl(txtCantProd.Text) Then
                                agregar(1)
                            ElseIf CDbl(txtCant.Text) < CDbl(txtCantProd.Text) Then
                                If txtPwd.Text <> "" Then
                                    Select Case iclsLlenaControl.AutorizaProceso(txtPwd.Text, 1)
                                        Case 1
                                            agregar(1)
                                        Case 2
                                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "El usuario no tiene privilegios para realizar esta operación")
                                        Case Else
                                            iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Contraseña incorrecta")
                                    End Select
                                    ' The password is cleared after every attempt in this branch,
                                    ' successful or not.
                                    txtPwd.Text = ""
                                Else
                                    iclsLlenaControl.Mensaje(LblInfo, PicMsg, "Introduzca la contraseña")
                                End If
                            End If
                        Else
                            agregar(3)
                        End If
                    End If
                End If
            Else
                ' Other movement types skip all costing, control and quantity checks.
                agregar(1)
            End If
        Catch ex As Exception
            ' Rethrowing keeps the original stack trace; Finally still restores the cursor.
            Throw
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default()
        End Try
    End Sub


End Class
