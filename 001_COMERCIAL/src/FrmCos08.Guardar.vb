' Saves a computed prorrateo and holds the form's helper handlers. Saving first validates the
' inputs and inserts one CT document into transacciodocto, plus one service movement into
' transacciomovi. Then, for each grid row, it raises that movement's entry cost through the SDK
' between iniciaSDK and terminaSDK, and records the change in tblprorrateoop and tblmovcostos.
' iFolio, taken once from dSiguienteFolio, ties the document, the log rows and the bitacora entry
' together. The remaining members clear the form, toggle the expander groups, keep the three range
' options exclusive and narrow the end-folio list to the chosen start order.
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form


#Region "Prorrateo de gasto extra/servicios a costo"


    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        Try
            ' The folio is one more than the highest CT folio, for example 41 gives 42. It is
            ' taken before validation, so a failed validation consumes no number.
            Dim iFolio As Double = dSiguienteFolio()
            ' Converting through the short date text drops the time of day, so the dates written
            ' below carry only the day.
            Dim dFecha As Date = FormatDateTime(dtpFecha.Value, DateFormat.ShortDate)
            Dim iIdDocto As Integer = 0
            'validaciones
            If TxtCodigo.Text = "" Then : iCLSLlenaControl.Mensaje(LblInfo, PicMsg,
                                                     "Favor de Introducir el Código de gasto extra/servicio", CLSLlenaControl.iTipoImagen.Informar) : LblInfo.Focus() : Exit Sub
            End If
            ' Checks run in order and the first empty field exits with its message. Nothing is
            ' written to the database until all four pass.
            If txtCodConcep.Text = "" Then : iCLSLlenaControl.Mensaje(LblInfo, PicMsg,
                                                     "Favor de Introducir el Código de concepto", CLSLlenaControl.iTipoImagen.Informar) : LblInfo.Focus() : Exit Sub
            End If
            If txtCodAlm.Text = "" Then : iCLSLlenaControl.Mensaje(LblInfo, PicMsg,
                                                     "Favor de Introducir el Código del Almacén", CLSLlenaControl.iTipoImagen.Informar) : LblInfo.Focus() : Exit Sub
            End If
            If dgvProrrateo.RowCount = 0 Then : iCLSLlenaControl.Mensaje(LblInfo, PicMsg,
                                                     "Favor de realizar el cálculo del Prorrateo", CLSLlenaControl.iTipoImagen.Informar) : LblInfo.Focus() : Exit Sub
            End If
            'inserta el documento
            iClsManttoTablas.operacion("INSERT INTO transacciodocto(moneda,tipocambio,importe,descuento,descuento2,sistemorig,concepto,serie,fecha,codcteprov,codagente,referencia,afecta,gasto1,gasto2,gasto3,tipomov,edotrans,concep,folio) VALUES(1,1.0,0,0,0,'10','" & txtCodConcep.Text.Replace("'", "''") & "','1','" & dFecha.ToString("dd/MM/yyyy") & "','(NINGUNO)','','Alta RenvoRo','0',0,0,0,'Costos',0,'CT'," & iFolio & ")")
            ' Takes the highest iddocto as the id of the document just inserted, so this read must
            ' come right after the insert.
            iIdDocto = CInt(iCLSdevuelveDts.DevuelveValor("TOP 1(iddocto)", "transacciodocto", "ORDER BY iddocto DESC", "S").Trim)
            'consulta el ID del gasto servicio
            Dim sIdServicio As String = Nothing
            ' The id is looked up again from TxtCodigo here, in the product catalog or the
            ' extra-expense table depending on the same radio button used by the lookup.
            If rdbCostoAdmin.Checked = True Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sIdServicio = iCLSdevuelveDts.DevuelveValor("cidprodu01", "mgw10005", "WHERE ccodigop01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                Else
                    sIdServicio = iCLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                End If
            Else
                sIdServicio = iCLSdevuelveDts.DevuelveValor("idgtoext", "tblgextras", "where codgtoext='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
            End If
            'consulta el ID del almacen
            Dim iIdAlmacen As String
            ' The warehouse id is resolved from its code in the table of the active system.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iIdAlmacen = iCLSdevuelveDts.DevuelveValor("cidalmacen", "mgw10003", "WHERE ccodigoa01='" & txtCodAlm.Text.Replace("'", "''") & "'", "S").Trim
            Else
                iIdAlmacen = iCLSdevuelveDts.DevuelveValor("CIDALMACEN", "admAlmacenes", "WHERE CCODIGOALMACEN='" & txtCodAlm.Text.Replace("'", "''") & "'", "S").Trim
            End If

            'consulta el ID de la unidad
            Dim iIdUnidad As String = Nothing
            ' For a catalog product this is its base unit. For an extra expense it is the unit
            ' stored with that expense.
            If rdbCostoAdmin.Checked = True Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    iIdUnidad = iCLSdevuelveDts.DevuelveValor("cidunida01", "MGW10005", "WHERE ccodigop01='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                Else
                    iIdUnidad = iCLSdevuelveDts.DevuelveValor("CIDUNIDADBASE", "admProductos", "WHERE CCODIGOPRODUCTO='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
                End If
            Else
                iIdUnidad = iCLSdevuelveDts.DevuelveValor("iunigtoext", "tblgextras", "where codgtoext='" & TxtCodigo.Text.Replace("'", "''") & "'", "S").Trim
            End If
            'inserta el movimiento/servicio
            Dim sImporte As String = Double.Parse(txtImporte.Text.Trim(), System.Globalization.NumberStyles.Float, System.Globalization.CultureInfo.InvariantCulture).ToString(System.Globalization.CultureInfo.InvariantCulture)
            ' The amount goes into the unidades column with precio and costo at 0. It was parsed
            ' with the invariant culture, so "." is its decimal separator. The three looked-up ids
            ' are spliced in as bare text.
            iClsManttoTablas.operacion("INSERT INTO transacciomovi(iddocto,consec,unidades,precio,costo,codprod,codalm,referen,codclasif,ordprod,idprod,idalm,idunidad,lote,doctoext,series,fechaprod)VALUES(" & iIdDocto & ",100," & sImporte & ",0,0,'" & TxtCodigo.Text.Replace("'", "''") & "','" & txtCodAlm.Text.Replace("'", "''") & "','','',''," & sIdServicio & "," & iIdAlmacen & "," & iIdUnidad & ",'','','1','" & dFecha.ToString("dd/MM/yyyy") & "')")
            'efecta el prorrateo
            iclsFuncionesSDK.iniciaSDK()
            ' Each grid row is one inventory movement that receives part of the amount.
            For i = 0 To dgvProrrateo.RowCount - 1
                Dim InventroIdMovimiento As String = dgvProrrateo.Item(iCLSGrid.iEdit.Movimiento, i).Value
                ' The new unit cost is the row's share divided by its quantity, added to its
                ' current cost. For example, a share of 50 over 10 units on a cost of 12 gives 17.
                Dim NuevoCostoUnitario As String = CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CostoNuevo, i).Value / CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CantidadNuevo, i).Value)) + CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CostoActual, i).Value)
                'UPDATE CIMPRESO
                Dim sImpreso As String
                ' The document's cimpreso value is kept in sImpreso and set to 0. The value is
                ' written back after the cost change, so it is 0 only around the SDK call.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sImpreso = iCLSdevuelveDts.DevuelveValor("cimpreso", "mgw10008", "WHERE ciddocum01=" & dgvProrrateo.Item(iCLSGrid.iEdit.IdDocto, i).Value, "I")
                    iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=0 WHERE ciddocum01=" & dgvProrrateo.Item(iCLSGrid.iEdit.IdDocto, i).Value)
                Else
                    sImpreso = iCLSdevuelveDts.DevuelveValor("cimpreso", "admDocumentos", "WHERE CIDDOCUMENTO=" & dgvProrrateo.Item(iCLSGrid.iEdit.IdDocto, i).Value, "I")
                    iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=0 WHERE CIDDOCUMENTO=" & dgvProrrateo.Item(iCLSGrid.iEdit.IdDocto, i).Value)
                End If
                ' Only a result of 0 continues with the log inserts. Any other code is passed to
                ' MensajeError and the handler ends at that row.
                Dim resp As Integer = SDK_ADMW.fModificaCostoEntrada(InventroIdMovimiento, NuevoCostoUnitario)
                If resp = 0 Then
                    Dim sFolio As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sFolio = iCLSdevuelveDts.DevuelveValor("cfolio", "mgw10008", "WHERE ciddocum01=" & dgvProrrateo.Item(iCLSGrid.iEdit.IdDocto, i).Value, "S")
                    Else
                        sFolio = iCLSdevuelveDts.DevuelveValor("cfolio", "admDocumentos", "WHERE CIDDOCUMENTO=" & dgvProrrateo.Item(iCLSGrid.iEdit.IdDocto, i).Value, "S")
                    End If

                    ' sTipo marks the source: SA for a catalog product, SP for an extra expense.
                    ' sTipo2 records whether the weights were costs or quantities.
                    Dim sTipo, sTipo2 As String
                    If rdbCostoAdmin.Checked = True Then
                        sTipo = "SA"
                    Else
                        sTipo = "SP"
                    End If
                    If rdbCosto.Checked = True Then
                        sTipo2 = "Costo"
                    Else
                        sTipo2 = "Cantidad"
                    End If
                    Dim dt As Date = Now.Date
                    ' The time uses a 12-hour clock with the suffix chosen from the hour. For
                    ' example, 14:05 gives "02:05 PM" and 12:30 gives "12:30 PM".
                    Dim horact As String = DateTime.Now.ToString("hh:mm") & IIf(Now.Hour > 11, " PM", " AM")
                    ' costoprorra is how far the new unit cost sits above the row's average cost
                    ' value.
                    Dim costoprorra As Double = CDbl(NuevoCostoUnitario) - CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CostoPromedio, i).Value)
                    ' Quotes in the product description are replaced by double quotes so the text
                    ' literal stays closed.
                    iClsManttoTablas.operacion("INSERT INTO tblprorrateoop(folio,ordprod,foliodocto,costoant,costonue,codigo,descrip,cantidad,idmov,tipo,usuario,fecha,hora)VALUES(" & iFolio & ",'" & dgvProrrateo.Item(iCLSGrid.iEdit.FolioOrden, i).Value & "'," & sFolio & "," & CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CostoActual, i).Value) & "," & NuevoCostoUnitario & ",'" & dgvProrrateo.Item(iCLSGrid.iEdit.CodigoProd, i).Value & "','" & dgvProrrateo.Item(iCLSGrid.iEdit.Producto, i).Value.ToString.Replace("'", """") & "'," & CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CantidadActual, i).Value) & "," & dgvProrrateo.Item(iCLSGrid.iEdit.Concepto, i).Value & ",'" & sTipo2 & "','" & FrmPrincipal.SNomusuario & "','" & dt.ToString("yyyy-MM-dd") & "','" & horact & "')")
                    ' This date is written as month/day/year, while transacciodocto got
                    ' day/month/year above.
                    iClsManttoTablas.operacion("INSERT INTO tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,tipo)VALUES('" & dgvProrrateo.Item(iCLSGrid.iEdit.CodigoProd, i).Value & "'," & costoprorra & "," & sIdServicio & "," & dgvProrrateo.Item(iCLSGrid.iEdit.Concepto, i).Value & "," & CDbl(dgvProrrateo.Item(iCLSGrid.iEdit.CantidadNuevo, i).Value) & "," & dgvProrrateo.Item(iCLSGrid.iEdit.Movimiento, i).Value & ",'" & dFecha.ToString("MM/dd/yyyy") & "','99','" & sTipo & "')")
                    Dim InventroIdProducto As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' The product id comes from the movement itself, not from the grid.
                        InventroIdProducto = iCLSdevuelveDts.DevuelveValor("cidprodu01", "mgw10010", "WHERE cidmovim01=" & InventroIdMovimiento, "S").Trim
                    Else
                        InventroIdProducto = iCLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "admMovimientos", "WHERE CIDMOVIMIENTO=" & InventroIdMovimiento, "S").Trim
                    End If
                    ' The existing MN row for this order and product gets the new unit cost.
                    iClsManttoTablas.operacion("UPDATE tblmovcostos SET costo=" & CDbl(NuevoCostoUnitario) & " WHERE ordprod='" & dgvProrrateo.Item(iCLSGrid.iEdit.costo, i).Value & "' and idprodu01=" & InventroIdProducto & " and tipo='MN'")
                Else
                    Funciones_Globales.MensajeError(resp) : Exit Sub
                End If
                'UPDATE CIMPRESO
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Restores the cimpreso value read before the SDK call.
                    iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=" & sImpreso & " WHERE ciddocum01=" & dgvProrrateo.Item(iCLSGrid.iEdit.iddocto, i).Value)
                Else
                    iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=" & sImpreso & " WHERE CIDDOCUMENTO=" & dgvProrrateo.Item(iCLSGrid.iEdit.iddocto, i).Value)
                End If
            Next
            ' Closes the SDK session opened before the loop, then logs the folio and clears the
            ' form.
            iclsFuncionesSDK.terminaSDK()
            iClsManttoTablas.bitacora(iFolio, "CREADO", "Prorrateo de gastos")
            MsgBox("La operación se realizó de forma satisfactoria", vbInformation)
            nuevo()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A missing or "NULL" maximum starts numbering at 1. On an exception it shows the message and
    ''' returns 0, the default value of a Double.
    ''' </summary>
    Private Function dSiguienteFolio() As Double
        Dim iSigFolio As Double
        Try
            Dim sMaxFolio As String = iCLSdevuelveDts.DevuelveValor("MAX(folio)", "transacciodocto", "WHERE concep='CT'", "S").Trim()
            If sMaxFolio = "NULL" Or sMaxFolio = "" Then
                iSigFolio = 1
            Else
                ' CInt raises an exception for a non-numeric maximum, and the Catch below handles
                ' it.
                iSigFolio = CInt(sMaxFolio) + 1
            End If
            Return iSigFolio
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function

    Private Sub txtImporte_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtImporte.KeyPress
        ' Each keystroke is passed to iCLSLlenaControl.numeros with the period as the separator
        ' character.
        iCLSLlenaControl.numeros(e, txtImporte, Asc("."), 2)
    End Sub

    Private Sub LblInfo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles LblInfo.LostFocus
        ' Leaving the message label clears its text and image.
        iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", CLSLlenaControl.iTipoImagen.Limpiar)
    End Sub

    Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
        nuevo()
        ' Guardar is enabled again for the next entry.
        tsbGuardar.Enabled = True
    End Sub

    ''' <summary>
    ''' Only the entry fields, date and prorrateo grid are reset. The radio choices and the range
    ''' lists keep their state.
    ''' </summary>
    Private Sub nuevo()
        TxtCodigo.Text = ""
        TxtDescrip.Text = ""
        txtCodConcep.Text = ""
        txtDesConcep.Text = ""
        txtCodAlm.Text = ""
        txtDesAlm.Text = ""
        txtImporte.Text = ""
        dtpFecha.Value = Now
        dgvProrrateo.Rows.Clear()
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies the arguments into a new list. Called with no arguments, it returns an empty list.
    ''' </summary>
    Private Function crearLista(Of T)(ByVal ParamArray valores As T()) As List(Of T)
        Dim lista As List(Of T)
        lista = New List(Of T)()
        lista.AddRange(valores)
        Return lista
    End Function

    ''' <summary>
    ''' Serves the three expander pictures. Each picture must sit in a Panel inside a GroupBox,
    ''' otherwise the click is ignored.
    ''' </summary>
    Private Sub pic1_Click(sender As Object, e As EventArgs) Handles ptbOpc1.Click, ptbOpc2.Click, ptbOpc3.Click
        pic = TryCast(sender, PictureBox)
        If pic Is Nothing Then Return
        expanderPanel = TryCast(pic.Parent, Panel)
        If expanderPanel Is Nothing Then Return
        expanderGroup = TryCast(expanderPanel.Parent, GroupBox)
        If expanderGroup Is Nothing Then Return
        Dim indice As Integer
        ' The index comes from the last character of the picture's name, so ptbOpc2 maps to slot 1
        ' of expanded and grSize.
        indice = CInt(Strings.Right(pic.Name, 1)) - 1
        Dim bExpanded As Boolean
        bExpanded = expanded(indice)
        Dim grSize As Size
        grSize = Me.grSize(indice)
        ' Negates the stored state. When the group becomes expanded, it gets back its saved size.
        ' Otherwise it shrinks to the size of the panel.
        bExpanded = bExpanded = False
        If bExpanded Then
            pic.Image = My.Resources.ExpanderUp
            expanderGroup.Size = grSize
        Else
            pic.Image = My.Resources.ExpanderDown
            expanderGroup.Size = expanderPanel.Size
        End If
        expanded(indice) = bExpanded
    End Sub



    ''' <summary>
    ''' Each option handler clears the other two and checks its own, so exactly one of rdbFecha,
    ''' rdbFolio and rdbLibre is checked after a click.
    ''' </summary>
    Private Sub rdbFecha_Click(sender As Object, e As EventArgs) Handles rdbFecha.Click
        rdbFolio.Checked = False
        rdbLibre.Checked = False
        rdbFecha.Checked = True
    End Sub

    Private Sub rdbFolio_Click(sender As Object, e As EventArgs) Handles rdbFolio.Click
        rdbFecha.Checked = False
        rdbLibre.Checked = False
        rdbFolio.Checked = True
    End Sub

    Private Sub rdbLibre_Click(sender As Object, e As EventArgs) Handles rdbLibre.Click
        rdbFolio.Checked = False
        rdbFecha.Checked = False
        rdbLibre.Checked = True
    End Sub

    Private Sub cmbFolioInicio_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedValueChanged
        Try
            Dim folioite As String = iCLSdevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=3 AND ctipodoc=1000", "S").Trim 'para buscar el tipodoc de la Orden  de produccion
            Dim ordenini As String = cmbFolioInicio.Text
            ' The folio text ("9081A->OP") starts with the order number.
            ordenini = CStr(Val(ClsFuncionesTK.NumeroDeOrden(ordenini)))
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Refills the end list with orders at or after the start order. This filter has no
                ' bcierrecos condition, unlike the one used when the list is first filled.
                cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc))) as folio", "planea_produccion", "WHERE seccion=1 AND orden>=" & ordenini & " AND padre='0' and ent_prod>0", IBase.cGeneral.eTipoQuery.Tabla).Tables(0)
            Else
                ' Here the trim is applied to tipodoc, "_" and seriedoc together, where the first
                ' fill trims each part on its own.
                cmbFolioFin.DataSource = iCLSdevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END as folio", "planea_produccion", "WHERE seccion=1 AND orden>=" & ordenini & " AND padre='0' and ent_prod>0", IBase.cGeneral.eTipoQuery.Tabla).Tables(0)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

End Class
