' Checks stock for the components of the chosen production order when the existences button is
' pressed, and lists the result in dgvExistencias. The handler first refuses orders with any
' component whose product carries control code 17, 9, 4 or 3. It then walks dgvComponente from
' last row to first, reads each component's child rows from planea_produccion, asks
' iclsFuncionesTk.ExistenciasAdmin for stock in the exit warehouse, adds substitute rows, and
' marks the component with a tick or a cross. Every query has one branch for AdminPAQ tables and
' one for adm tables, chosen by OdbConnection.sTipoSistema.
Imports COMERCIAL.ClsFun
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class FrmAlm05

    Inherits System.Windows.Forms.Form

    ' Variable de la clase Sustitutos


    Private Sub tsbExisten_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsbExisten.Click

        Dim dtComponentesAdmin As DataTable
        ' Per-component flag, reset to 0 before each component and set to 1 inside the row loop;
        ' its final value picks the tick or the cross for that component.
        Dim bExiste As Integer
        Try
            ' Set to 1 after substitute rows are appended, so the next colouring step targets the
            ' second-to-last grid row instead of the last.
            Dim bPrimerRegistroExis As Boolean

            Dim cambio As Color = dgvExistencias.DefaultCellStyle.BackColor
            Dim cadfinal, cadinicio As String


            'Checamos si es AdminPAQ o Micro; para validar si cuenta con alguna criterio  de control
            Dim contador As Integer
            ' Both branches rebuild the order key as orden+folio->tipodoc, plus _seriedoc when a
            ' series exists. For example, orden 15, folio A, tipodoc OP and series X give
            ' 15A->OP_X, which is compared with txtOrdProd.Text after its quotes are doubled.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                contador = CInt(iclsDevuelveDts.DevuelveValor("count(PT.cnombrep01)", "planea_produccion PP INNER JOIN mgw10005 PT ON PP.idprodu01=PT.cidprodu01", "WHERE IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) = '" & Replace(txtOrdProd.Text, "'", "''") & "' AND PT.ccontrol01 in (17,9,4,3)", "I"))
            Else
                contador = CInt(iclsDevuelveDts.DevuelveValor("count(PT.CNOMBREPRODUCTO)", "planea_produccion PP INNER JOIN admProductos PT on PP.idprodu01=PT.CIDPRODUCTO", "where CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END = '" & Replace(txtOrdProd.Text, "'", "''") & "' and CCONTROLEXISTENCIA in(17,9,4,3)", "I"))

            End If
            'Si existe un lote en la tabla se manda mensaje y se sale
            If contador > 0 Then
                ' Leaves before the grid is cleared, so the rows of any earlier check stay on
                ' screen.
                MsgBox("Es imposible realizar movimientos en automáticos. Debido a que alguno de sus componentes o materias prima, tiene asignados el concepto criterio de control (Lotes, series, pedimentos y características)", 0)
                Exit Sub
            End If

            dgvExistencias.Rows.Clear()

            'Se limpia la variable global de lista de sustitutos
            lSustitutos.Clear()

            ' Needs at least one component row and a non-empty exit warehouse; otherwise only a
            ' message is shown and no grid changes beyond the clearing above.
            If dgvComponente.RowCount > 0 Then
                'Checa si hay un almacén de salida seleccionado
                If txtAlmSal.Text <> "" Then

                    ' Filter text handed to ExistenciasAdmin; the row loop below overwrites it on
                    ' every row.
                    Dim ExistenciasWS As String = "cidalmacen=" & idAlmacenS
                    Dim seriesprod As String = CmbOrdPro.Text
                    ' Appends the series part to the key expression only when the combo text
                    ' contains an underscore, so orders with and without a series both match the
                    ' key shown in the combo.
                    If seriesprod.Contains("_") Then
                        seriesprod = "'_'+LTRIM(RTRIM(PP.seriedoc))"
                    Else
                        seriesprod = "''"
                    End If
                    'Recorre todos los componentes para llenar el datagridview de existencias
                    For f = dgvComponente.RowCount - 1 To 0 Step -1
                        ' Components are handled from last to first, so their header rows appear
                        ' in dgvExistencias in reverse grid order.
                        bExiste = 0
                        dgvComponente.Rows(f).Selected = 0

                        'Por cada componente que se va recorriendo se llena nuevamente de nuevo 
                        'las existencias en algunos casos, verifica si tiene alguno sustituto
                        Dim ident As String = iclsDevuelveDts.DevuelveValor("codigo", "planea_produccion", "WHERE ident=" & dgvComponente.Item("DataGridViewTextBoxColumn36", f).Value, "S")

                        'Checa que esta columna tenga el valor de Requerido en lugar de Total producir
                        dgvExistencias.Rows.Add("", dgvComponente.Item("cCodigo", f).Value & "-->" & dgvComponente.Item("DataGridViewTextBoxColumn31", f).Value)

                        ' The configuration flag is read again for each component and chooses
                        ' which quantity column becomes the required amount; text that CBool
                        ' cannot convert throws and ends in the catch below.
                        If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S").Trim) = False Then

                            cadinicio = "pp.cantidad"
                        Else
                            cadinicio = "pp.totalprod"
                        End If


                        'El campo se debe obtener desde planea_produccion (Salida_act)

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            ' Column positions used below: 0 code, 1 name, 2 product id, 3 chosen
                            ' quantity, 4 Salida_act, 5 unit, 6 padre, 7 codigo, 8 seccion, 9
                            ' Ident, 10 reservado, 11 cantidad. Only children of the component
                            ' with seccion 3 to 6 are returned.
                            dtComponentesAdmin = iclsDevuelveDts.DevuelveDTS("m5.ccodigop01,m5.cnombrep01,m5.Cidprodu01," & cadinicio & ",pp.Salida_act,m26.Cabrevia01,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,cantidad",
                                                                    "planea_produccion pp INNER JOIN Mgw10005 m5 ON pp.idprodu01 = m5.cidprodu01  INNER JOIN Mgw10026 m26 ON pp.unidad=m26.Cidunidad",
                                                                    "WHERE alltrim(str(pp.orden)) + allTRIM(pp.folio) + '->' + ALLTRIM(tipodoc)+" + seriesprod + "='" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "' AND pp.Padre='" & Replace(ident, "'", "''") & "' AND (pp.seccion>=3 and pp.seccion<7)", 0).Tables(0)
                        Else
                            dtComponentesAdmin = iclsDevuelveDts.DevuelveDTS("m5.CCODIGOPRODUCTO,m5.CNOMBREPRODUCTO,m5.CIDPRODUCTO," & cadinicio & ",pp.Salida_act,m26.CABREVIATURA,pp.padre,pp.codigo,pp.seccion,pp.Ident,pp.reservado,cantidad",
                                                                    "planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01 = m5.CIDPRODUCTO INNER JOIN admUnidadesMedidaPeso m26 ON pp.unidad=m26.CIDUNIDAD",
                                                                    "WHERE LTRIM(RTRIM(str(pp.orden)))+LTRIM(RTRIM(pp.folio))+'->'+LTRIM(RTRIM(tipodoc))+" + seriesprod + " ='" & Replace(CmbOrdPro.Text.Trim, "'", "''") & "' AND pp.Padre='" & Replace(ident, "'", "''") & "' AND (pp.seccion>=3 and pp.seccion<7)", 0).Tables(0)
                        End If


                        'Obtiene las existencias automáticas del admin
                        Dim cbAlmacen As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            cbAlmacen = iclsDevuelveDts.DevuelveValor("Ccodigoa01", "MGW10003", "WHERE Cidalmacen =" & idAlmacenS, "S").Trim
                        Else
                            cbAlmacen = iclsDevuelveDts.DevuelveValor("Ccodigoalmacen", "admAlmacenes", "WHERE Cidalmacen =" & idAlmacenS, "S").Trim
                        End If
                        'Recorrido por cada componente
                        bPrimerRegistroExis = 0

                        For i = 0 To dtComponentesAdmin.Rows.Count - 1
                            cadfinal = ""
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                                '++++++OJO+++++
                                ExistenciasWS = iclsDevuelveDts.DevuelveValor("ALM.cidalmacen", "MGW10003 ALM ", "WHERE ALM.cnombrea01='" & Replace(txtAlmSal.Text, "'", "''") & "'", "S").Trim
                                ' The lookup by warehouse name returns the text NULL when nothing
                                ' matches, in which case the id already held in idAlmacenS is
                                ' used.
                                If ExistenciasWS = "NULL" Then
                                    ExistenciasWS = "cidalmacen=" & idAlmacenS
                                Else
                                    ExistenciasWS = "cidalmacen=" & ExistenciasWS
                                End If
                            Else
                                '+++++OJO+++++
                                ExistenciasWS = iclsDevuelveDts.DevuelveValor("AL.CIDALMACEN", "admAlmacenes AL ", "where AL.cnombrealmacen='" & Replace(txtAlmSal.Text, "'", "''") & "'", "S").Trim
                                If ExistenciasWS = "NULL" Then
                                    ExistenciasWS = "cidalmacen=" & idAlmacenS
                                Else
                                    ExistenciasWS = "cidalmacen=" & ExistenciasWS
                                End If
                            End If

                            Dim cbUnidadVenta As String
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cbUnidadVenta = iclsDevuelveDts.DevuelveValor("Cabrevia01", "MGW10026 INNER JOIN Mgw10005 ON MGW10026.Cidunidad=Mgw10005.Cidunida01", "WHERE Cidprodu01=" & dtComponentesAdmin(i).Item(0).ToString.Trim, "S").Trim
                            Else
                                cbUnidadVenta = iclsDevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso INNER JOIN admProductos ON admUnidadesMedidaPeso.Cidunidad=admProductos.CIDUNIDADBASE", "WHERE Cidproducto=" & dtComponentesAdmin(i).Item(3).ToString.Trim, "S").Trim
                            End If


                            Dim totalExis As Double = 0

                            ' Stock is rounded to OdbConnection.iDecimalesUnidades digits before
                            ' any conversion or comparison.
                            totalExis = FormatNumber(iclsFuncionesTk.ExistenciasAdmin(dtComponentesAdmin(i).Item(2).ToString.Trim, ExistenciasWS), OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)

                            If cbUnidadVenta <> dtComponentesAdmin(i).Item(8).ToString.Trim Then
                                ' Looks up the conversion factor by product id; when none is
                                ' stored the stock stays as read.
                                Dim factconv As String = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion", "WHERE Codigop='" & Replace(dtComponentesAdmin(i).Item(2).ToString.Trim, "'", "''") & "'", "S")
                                If factconv <> "NULL" Then
                                    ' Divides stock by the factor, so a factor of 12 turns 24
                                    ' units into 2.
                                    Dim cantidadResult As Double = FormatNumber((1 / CDbl(factconv)) * totalExis, OdbConnection.iDecimalesUnidades, TriState.True, TriState.True, TriState.False)
                                    totalExis = cantidadResult
                                End If
                            End If


                            'Agrega el componente identificado con la etiqueta Existencias para poder configurarlo
                            If totalExis < CDbl(dtComponentesAdmin(i).Item(3)) = 0 Then
                                bExiste = 1
                            Else
                                cambio = cambio
                            End If

                            Dim existencias As String = Str(totalExis)
                            ' Each product row holds code, name, stock, and required amount
                            ' computed as chosen quantity minus reservado, so 10 planned with 4
                            ' reserved shows 6.
                            dgvExistencias.Rows.Add(dtComponentesAdmin(i).Item(0), dtComponentesAdmin(i).Item(1), FormatNumber(existencias, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                            FormatNumber(CDbl(dtComponentesAdmin(i).Item(3)) - CDbl(dtComponentesAdmin(i).Item(10)), OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False))



                            'En la última iteración se cambia de color la fila del componente.
                            Dim posicion As Integer
                            ' Picks the row to colour: normally the row just added, but when the
                            ' previous product appended substitutes the row two from the end,
                            ' after which the flag is cleared.
                            If bPrimerRegistroExis = 0 Then
                                posicion = dgvExistencias.RowCount - 1
                            Else
                                posicion = dgvExistencias.RowCount - 2
                                bPrimerRegistroExis = 0
                            End If

                            ' Paints the row red when stock is below the required column, for
                            ' example 5 against 8; otherwise it keeps the grid's default
                            ' background.
                            If CDbl(dgvExistencias.Item(2, posicion).Value) < CDbl(dgvExistencias.Item(3, posicion).Value) Then
                                dgvExistencias.Rows(posicion).DefaultCellStyle.BackColor = Color.Red
                            Else
                                dgvExistencias.Rows(posicion).DefaultCellStyle.BackColor = cambio
                            End If


                            'Se checa si cuenta con algún sustituto
                            Dim dtSustitutoDetalle As DataTable
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' Substitutes come from sustitucionmulti rows whose idprodp is
                                ' this product's id.
                                dtSustitutoDetalle = iclsDevuelveDts.DevuelveDTS("CCODIGOP01,CNOMBREP01,idprodh",
                                                                                 "sustitucionmulti SM inner join MGW10005 PT on SM.idprodh=PT.CIDPRODU01", "where SM.idprodp=" & dtComponentesAdmin(i).Item(2), 0).Tables(0)
                            Else
                                dtSustitutoDetalle = iclsDevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,idprodh",
                                                                                 "sustitucionmulti SM inner join admProductos PT on SM.idprodh=PT.CIDPRODUCTO", "where SM.idprodp=" & dtComponentesAdmin(i).Item(2), 0).Tables(0)
                            End If


                            'Recorre por cada componente obteniendo la existencia para convertirla a sus respectivas unidades
                            For i2 = 0 To dtSustitutoDetalle.Rows.Count - 1
                                Dim totalExisSust As Double = iclsFuncionesTk.ExistenciasAdmin(dtSustitutoDetalle(i2).Item(2).ToString.Trim, ExistenciasWS)
                                ' Substitute rows also carry the replaced product's id and the
                                ' component row index f in extra columns; their required amount is
                                ' the chosen quantity times column 5 of that component, such as 2
                                ' times 3 giving 6.
                                dgvExistencias.Rows.Add(dtSustitutoDetalle(i2).Item(0), dtSustitutoDetalle(i2).Item(1),
                                                    FormatNumber(totalExisSust, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.True),
                                                    FormatNumber(CDbl(dtComponentesAdmin(i).Item(3)) * CDbl(dgvComponente.Item(5, f).Value), OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.True),
                                                    dtComponentesAdmin(i).Item(2), f)
                                ' Sky blue marks substitute rows apart from the product rows above
                                ' them.
                                dgvExistencias.Rows(dgvExistencias.RowCount - 1).DefaultCellStyle.BackColor = Color.SkyBlue
                                bPrimerRegistroExis = 1
                            Next

                        Next

                        'Esta condición verifica las cantidades mínimas de los productos
                        If bExiste = 0 Then
                            ' The Exist. column shows the icon and the hidden existencia column holds
                            ' "1" or "0" as the covered mark.
                            dgvComponente.Item(cExist.Index, f).Value = My.Resources.tick
                            dgvComponente.Item(cBanExis.Index, f).Value = "1"
                        Else
                            dgvComponente.Item(cExist.Index, f).Value = My.Resources.cross
                            dgvComponente.Item(cBanExis.Index, f).Value = "0"
                            ' When bChecaExis is 1, a cross also goes into column 8 and "0" into
                            ' column 1 of the component row.
                            If bChecaExis = 1 Then
                                dgvComponente.Item(8, f).Value = My.Resources.cross
                                dgvComponente.Item(1, f).Value = "0"
                            End If
                        End If

                    Next

                    ' With the check done, the movements group is locked and the existences panel
                    ' is shown with the menu panel enabled.
                    grbMovimientos.Enabled = 0
                    pnlMenu.Enabled = 1
                    pnlExistencias.Visible = 1

                Else
                    ' Focus moves to the message picture so that its LostFocus handler can later
                    ' replace the notice.
                    ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "Debes de elegir un almacén de Salida para verificar las existencias", MsgColor.msgError)
                    picMsg.Focus()


                End If
            Else
                ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "Debes de elegir una orden de producción para poder realizar el proceso", MsgColor.msgError)
                picMsg.Focus()

            End If
        Catch ex As Exception
            ' Any failure in the queries or conversions ends the whole check here, leaving
            ' whatever rows were added so far.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    ''' <summary>
    ''' Sends an empty text through the same message helper once the picture loses focus, replacing
    ''' the notice shown after a validation error.
    ''' </summary>
    Private Sub picMsg_LostFocus(sender As Object, e As EventArgs) Handles picMsg.LostFocus
        ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "", MsgColor.msgError)
    End Sub
End Class
