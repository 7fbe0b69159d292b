' Pieza que faltaba de FrmCmp01: nombres que sólo usa esta forma, Seguridad y los manejadores de
' la barra, del panel MRP (Panel7) y del navegador de documentos (grpNavegador).
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    ' Tipos de mensaje de CLSLlenaControl.Mensaje: 0 información, 1 alerta, 2 error, 3 cargando.
    Private Enum MsgIcon As Short
        ''' <summary>
        ''' Both members carry 1, the alert type, so Warning and Exclamation look the same on
        ''' screen.
        ''' </summary>
        Warning = 1
        Exclamation = 1
    End Enum
    Private Enum Sistema As Short
        MENSAJE_LISTO = 0
        MENSAJE_PROCESOACTIVO = 3
    End Enum
    Private Const Deshabilitado As Short = 0
    Private Const SIMSAC As Short = 0
    Private Const SIMSERR As Short = 2
    ' Posición de la ventana de búsqueda F3 (pos de CLSConfiguraControl.BuscaF3).
    Private Enum EntidadF3 As Byte
        Documentos = cFND_grdEncima
        Facturas = cFND_grdEncima
    End Enum
    ' DevuelveDTS llena una sola tabla.
    Private Enum NombreTablas
        TablaMG = 0
    End Enum
    ' Sistema de origen del documento en el SDK (0: ninguno, como CLSDocumento).
    Private iSistemaOrigen As Integer = 0
    ' Partidas del MRP aceptadas, una lista por documento (proveedor) del navegador.
    Private lstDoctosMRP As New List(Of List(Of ClsCompMRP))

    ''' <summary>Sin empresa abierta o sin usuario la forma sólo consulta: no graba ni elimina.</summary>
    Private Sub Seguridad()
        ' Both buttons turn off when the company path is empty or the user id is zero or less.
        Dim bPermitido As Boolean = FrmPrincipal.PRutaEmpresa <> "" AndAlso FrmPrincipal.Usuario > 0
        tsbGuardar.Enabled = bPermitido
        tsbEliminar.Enabled = bPermitido
    End Sub

    Private Sub TsbSalir_Click(sender As Object, e As EventArgs) Handles TsbSalir.Click
        Me.Close()
    End Sub

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        Try
            ' Both order ids go back to zero. The grid is emptied and left with one blank row for
            ' entry. Clearing lstDoctosMRP hides the MRP state and makes ptbAtras/ptbAdelante do
            ' nothing, because they check Count > 0.
            dIdPedido = 0
            idPedido = 0
            limpiar()
            DgvCompras.Rows.Clear()
            DgvCompras.Rows.Add()
            grpNavegador.Visible = False
            Panel7.Visible = False
            lstDoctosMRP.Clear()
            arrOrden = Nothing
            ' A fresh folio is requested for the selected concept only when a concept is selected.
            If cmbConceptoCom.SelectedValue IsNot Nothing Then txtFolio.Text = iClsFuncionesSDK.obtenFolio(cmbConceptoCom.SelectedValue.ToString.Trim)
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            ' A delete needs both a folio and a provider code on the form.
            If txtFolio.Text.Trim = "" OrElse TxtCodigo.Text.Trim = "" Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay registros por eliminar", MsgIcon.Exclamation)
                picMensajes.Focus()
                Exit Sub
            End If
            If MessageBox.Show("¿Desea eliminar la órden de compra " & txtFolio.Text.Trim & "?", "Órden de compra", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
            ' A positive SDK code goes to MensajeError and stops here. Otherwise the form is reset
            ' through the cancel handler, and only then is the status label written.
            Dim rCode As Integer = EliminaOrden()
            If rCode > 0 Then MensajeError(rCode) : Exit Sub
            tsbCancelar_Click(sender, e)
            LblEdo.Text = "Documento eliminado"
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>Borra en el sistema administrativo la órden del concepto, serie y folio de la forma; 0 = borrada.</summary>
    Private Function EliminaOrden() As Integer
        ' The SDK is started before the Try. If iniciaSDK throws, terminaSDK in Finally is not
        ' reached. Any throw after this point still ends the SDK session.
        iClsFuncionesSDK.iniciaSDK()
        Try
            Dim rCode As Integer = SDK_ADMW.fBuscarDocumento(CStr(cmbConceptoCom.SelectedValue).Trim, Txtserie.Text.Trim, txtFolio.Text.Trim)
            ' fBuscarDocumento sets the current document. It is deleted only when the search
            ' returns 0; otherwise the search code is returned.
            If rCode = 0 Then rCode = SDK_ADMW.fBorraDocumento()
            Return rCode
        Finally
            iClsFuncionesSDK.terminaSDK()
        End Try
    End Function

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click
        ' El botón está oculto; marca impreso el documento cargado.
        Try
            If txtFolio.Text.Trim = "" Then Exit Sub
            iClsFuncionesSDK.iniciaSDK()
            ' The document is marked printed only when the search finds it (code 0).
            If SDK_ADMW.fBuscarDocumento(CStr(cmbConceptoCom.SelectedValue).Trim, Txtserie.Text.Trim, txtFolio.Text.Trim) = 0 Then fDocumentoImpreso(True)
            iClsFuncionesSDK.terminaSDK()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' MRP: sin partidas calculadas abre la liberación de MRP (FrmCmp02, "Crear Orden" deja las
    ''' partidas en OdbConnection.lDatosComp). Los productos con dos o más proveedores se listan en
    ''' Panel7 para escoger uno; los de un solo proveedor quedan escogidos.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click, Button1.Click
        Try
            ' FrmCmp02 opens only when there are no MRP items yet. The second check catches a
            ' dialog closed without creating any.
            If lDatosComp.Count = 0 Then FrmCmp02.ShowDialog()
            If lDatosComp.Count = 0 Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No hay productos del MRP para generar órdenes de compra", MsgIcon.Warning)
                picMensajes.Focus()
                Exit Sub
            End If
            ' The summary grid gets only the products offered by two or more providers.
            LlenaResumenMRP()
            ' With no product to choose for, the panel is skipped and the items are accepted
            ' straight away.
            If dgvResumen.Rows.Count = 0 Then
                ToolStripButton4_Click(sender, e)
            Else
                Panel7.Visible = True
                Panel7.BringToFront()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub LlenaResumenMRP()
        dgvResumen.Rows.Clear()
        For Each dato As ClsCompMRP In lDatosComp
            Dim sCodigo As String = dato.sCodigo_CompMRP
            ' The item is counted against the whole list. Example: code A with providers P1 and P2
            ' gives 2, so both A items become "NO" and both are listed. Code B with one provider
            ' gives 1, so it becomes "SI" and is not listed.
            Dim iProvs As Integer = lDatosComp.Where(Function(d) d.sCodigo_CompMRP = sCodigo).Count
            dato.sAlta_CompMRP = If(iProvs > 1, "NO", "SI")
            If iProvs > 1 Then
                ' The "0" cell is the hidden selected flag and the image cell shows the tick. The
                ' Tag keeps the item so CellClick can change its sAlta_CompMRP.
                dgvResumen.Rows.Add(dato.sCodPro_CompMRP, sCodigo & " " & dato.sDescrip_CompMrp, FormatNumber(dato.dPrecio_CompMRP, OdbConnection.iDecimalesPrecioVenta), My.Resources.nada, "0", dato.sCodPro_CompMRP)
                dgvResumen.Rows(dgvResumen.Rows.Count - 1).Tag = dato
            End If
        Next
    End Sub

    Private Sub dgvResumen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvResumen.CellClick
        If e.RowIndex < 0 Then Exit Sub
        Dim fila As DataGridViewRow = dgvResumen.Rows(e.RowIndex)
        Dim dato As ClsCompMRP = CType(fila.Tag, ClsCompMRP)
        ' bSelec is True when the clicked row is not already selected. Clicking a selected row
        ' therefore leaves its product with no provider.
        Dim bSelec As Boolean = fila.Cells(cSelec2.Index).Value <> "1"
        ' Un producto se compra a un solo proveedor: escoger uno quita a los demás.
        For Each otra As DataGridViewRow In dgvResumen.Rows
            Dim d As ClsCompMRP = CType(otra.Tag, ClsCompMRP)
            If d.sCodigo_CompMRP = dato.sCodigo_CompMRP Then
                otra.Cells(cSelec2.Index).Value = "0"
                otra.Cells(Cselec.Index).Value = My.Resources.nada
                d.sAlta_CompMRP = "NO"
            End If
        Next
        ' The clicked row is selected again only when it was unselected before, so each click
        ' toggles it.
        If bSelec Then
            fila.Cells(cSelec2.Index).Value = "1"
            fila.Cells(Cselec.Index).Value = My.Resources.tick
            dato.sAlta_CompMRP = "SI"
        End If
    End Sub

    Private Sub dgvResumen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvResumen.CellContentClick
        ' CellClick ya alterna la selección del renglón.
    End Sub

    ''' <summary>Acepta lo escogido: un documento por proveedor, navegables con ptbAtras/ptbAdelante.</summary>
    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Try
            lstDoctosMRP.Clear()
            ' Each distinct provider among the "SI" items becomes one document, in order of first
            ' appearance. Example: (X,P1), (Y,P2), (Z,P1) give two documents, P1 with X and Z,
            ' then P2 with Y.
            For Each sProv As String In lDatosComp.Where(Function(d) d.sAlta_CompMRP = "SI").Select(Function(d) CStr(d.sCodPro_CompMRP)).Distinct().ToList()
                Dim p As String = sProv
                lstDoctosMRP.Add(lDatosComp.Where(Function(d) d.sAlta_CompMRP = "SI" AndAlso d.sCodPro_CompMRP = p).ToList())
            Next
            If lstDoctosMRP.Count = 0 Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No se ha seleccionado ningún proveedor", MsgIcon.Warning)
                picMensajes.Focus()
                Exit Sub
            End If
            ' arrOrden gets one row per document and sixteen columns (0 to 15). MuestraDoctoMRP
            ' reads column 0 as "SI" for a saved document.
            ReDim arrOrden(lstDoctosMRP.Count - 1, 15)
            lblTotalDoctos.Text = lstDoctosMRP.Count
            Panel7.Visible = False
            grpNavegador.Visible = True
            MuestraDoctoMRP(1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>Carga en la forma el documento n (1..lblTotalDoctos) de las partidas del MRP.</summary>
    Private Sub MuestraDoctoMRP(n As Integer)
        ' An n out of range is ignored, so going back from document 1 or forward from the last
        ' does nothing.
        If n < 1 OrElse n > lstDoctosMRP.Count Then Exit Sub
        ' The label holds the current position, which ptbAtras/ptbAdelante read back with Val.
        lblContDoctos.Text = n
        Dim partidas As List(Of ClsCompMRP) = lstDoctosMRP(n - 1)
        dIdPedido = 0
        idPedido = 0
        limpiar()
        ' Every item in the list shares one provider, so the first item's code stands for the
        ' whole document.
        TxtCodigo.Text = partidas(0).sCodPro_CompMRP
        ' Nombre y moneda del proveedor, como al salir de la caja del código.
        TxtCodigo_LostFocus(TxtCodigo, EventArgs.Empty)
        DgvCompras.Rows.Clear()
        For Each dato As ClsCompMRP In partidas
            Dim i As Integer = DgvCompras.Rows.Add()
            DgvCompras.Item(Ccodigo.Index, i).Value = dato.sCodigo_CompMRP
            DgvCompras.Item(Cnombre.Index, i).Value = dato.sDescrip_CompMrp
            DgvCompras.Item(Calmacen.Index, i).Value = dato.sCodAlm_CompMRP
            DgvCompras.Item(Ccantidad.Index, i).Value = FormatNumber(dato.dCantidad_CompMRP, OdbConnection.iDecimalesUnidades)
            DgvCompras.Item(Cprecio.Index, i).Value = FormatNumber(dato.dPrecio_CompMRP, OdbConnection.iDecimalesPrecioVenta)
            DgvCompras.Item(Cdescuento1.Index, i).Value = "0.00%"
            ' The rate is shown with no decimals, e.g. 16 gives "16%".
            DgvCompras.Item(CporcenIva.Index, i).Value = FormatNumber(iva, 0, TriState.True, TriState.False, TriState.True) & "%"
            ' Each row is calculated as it is added, and totalProd sums all rows after the loop.
            calculo(i)
        Next
        totalProd()
        ' The status comes from column 0 of arrOrden for this document.
        LblEdo.Text = If(arrOrden(n - 1, 0) = "SI", "Documento guardado", "")
    End Sub

    Private Sub ptbAtras_Click(sender As Object, e As EventArgs) Handles ptbAtras.Click
        ' Val reads the position label, e.g. "2" gives 1. MuestraDoctoMRP rejects 0.
        If lstDoctosMRP.Count > 0 Then MuestraDoctoMRP(CInt(Val(lblContDoctos.Text)) - 1)
    End Sub

    Private Sub ptbAdelante_Click(sender As Object, e As EventArgs) Handles ptbAdelante.Click
        If lstDoctosMRP.Count > 0 Then MuestraDoctoMRP(CInt(Val(lblContDoctos.Text)) + 1)
    End Sub

    Private Sub ptbNavegador_MouseDown(sender As Object, e As MouseEventArgs) Handles ptbAtras.MouseDown, ptbAdelante.MouseDown
        ' The pressed picture shows a sunken border until MouseUp clears it.
        CType(sender, PictureBox).BorderStyle = BorderStyle.Fixed3D
    End Sub

    Private Sub ptbNavegador_MouseUp(sender As Object, e As MouseEventArgs) Handles ptbAtras.MouseUp, ptbAdelante.MouseUp
        CType(sender, PictureBox).BorderStyle = BorderStyle.None
    End Sub

    Private Sub picMensajes_LostFocus(sender As Object, e As EventArgs) Handles picMensajes.LostFocus
        ' Callers focus picMensajes after showing a message. The message stays until focus moves
        ' away, and then it is cleared.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
    End Sub

    Private Sub cmbConceptoCom_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbConceptoCom.SelectedIndexChanged
        ' cmbConceptoCom_SelectedValueChanged pone serie y folio; aquí sólo se guarda el concepto.
        If cmbConceptoCom.SelectedValue IsNot Nothing Then sCodConcepto = cmbConceptoCom.SelectedValue.ToString
    End Sub

    Private Sub txtMoneda_KeyDown(sender As Object, e As KeyEventArgs) Handles txtMoneda.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter moves to the next control as Tab would.
            SendKeys.Send("{TAB}")
        ElseIf e.KeyCode = Keys.F3 Then
            BuscaMoneda()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        BuscaMoneda()
    End Sub

    ''' <summary>F3 de moneda: escoge la moneda y pone su tipo de cambio del día.</summary>
    Private Sub BuscaMoneda()
        ' The table and column names depend on sTipoSistema.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Catalogo("Cidmoneda", "Cnombrem01", "Cnombrem01", "mgw10034", "WHERE", txtMoneda)
        Else
            Catalogo("CIDMONEDA", "CNOMBREMONEDA", "CNOMBREMONEDA", "admMonedas", "WHERE", txtMoneda)
        End If
        ' The text left in txtMoneda is read as a currency id. A value of 0, or text that is not
        ' numeric, ends the search with no change to the rate.
        Dim iMoneda As Integer = CInt(Val(txtMoneda.Text))
        If iMoneda = 0 Then Exit Sub
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            txtMoneda.Text = ICLSdevuelveDts.DevuelveValor("Cnombrem01", "mgw10034", "WHERE cidmoneda=" & iMoneda, "S").Trim
        Else
            txtMoneda.Text = ICLSdevuelveDts.DevuelveValor("CNOMBREMONEDA", "admMonedas", "WHERE CIDMONEDA=" & iMoneda, "S").Trim
        End If
        ' Currency 1 gets a fixed rate of 1.00 without a lookup.
        If iMoneda = 1 Then
            txtTipo.Text = "1.00"
        Else
            Dim cImporte As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The two systems take today's date in different forms: {^yyyy/MM/dd} for AdminPAQ
                ' and 'yyyyMMdd' for the other.
                cImporte = ICLSdevuelveDts.DevuelveValor("Cimporte", "mgw10035", "WHERE cidmoneda=" & iMoneda & " AND cfecha={^" & Now.ToString("yyyy/MM/dd") & "}", "S").Trim
            Else
                cImporte = ICLSdevuelveDts.DevuelveValor("CIMPORTE", "admTiposCambio", "WHERE CIDMONEDA=" & iMoneda & " AND CFECHA='" & Now.ToString("yyyyMMdd") & "'", "S").Trim
            End If
            ' The string "NULL" comes back when there is no rate for today, and the rate box is
            ' then left blank.
            txtTipo.Text = If(cImporte = "NULL", "", cImporte)
        End If
    End Sub
End Class
