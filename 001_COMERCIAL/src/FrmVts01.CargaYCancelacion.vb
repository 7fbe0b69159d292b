' Loads a sales order into the form's header fields and line grid, decides from its tracking
' status which actions the user may take, and lets the user cancel the order with a reason.
' Control starts when the order-number box loses focus: the number is looked up in dtDocumento,
' the form is cleared with limpia, and llenar fills everything from the dtDocumento and dtProducto
' rows for that folio. Cancellation reads the folio again from TxtNoPedido and uses the tipoDocto
' chosen in CmbTipoDoc. Each database step branches on sTipoSistema between the AdminPAQ tables
' (MGW…) and the adm… tables. The private fields hold values set by llenar, and later steps in
' this class read them.
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Partial Public Class FrmVts01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tracking status taken from the seguimiento Estado column. It is reset to 0 only when no
    ''' tracking row is found, and llenar compares it with 4 and 9 to decide which buttons to
    ''' enable.
    ''' </summary>
    Private estatusPedido As Integer
    Private idDetalle As Integer
    Private idCli As Integer
    Private ordCli1 As String
    ''' <summary>
    ''' Set only in llenar: 1 when the first line's cunidade01 is above zero, otherwise 0. It
    ''' decides whether the labelling group and toolbar actions are enabled.
    ''' </summary>
    Private estado As Byte
    ''' <summary>
    ''' Resized in llenar to hold one slot per joined order line; with zero lines, ReDim with an
    ''' upper bound of -1 leaves it empty.
    ''' </summary>
    Private arreglo As existencias()

    Private Sub llenar()
        Try
            Dim dtDetalles As DataTable
            limpia()
            Dim folio As Long
            ' limpia has already run at this point, so a folio that is not numeric leaves the form
            ' cleared and shows only the message.
            If Not Long.TryParse(Trim(TxtNoPedido.Text), folio) Then
                IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El número de pedido no existe", 3)
                Exit Sub
            End If
            ' The password box is editable only for level-5 users; the cancel handler compares
            ' this box with claveUser.
            If vgNivelUsuario <> 5 Then
                txtPwd.Enabled = False
            Else
                txtPwd.Enabled = True
            End If
            ' Inner join of document lines with products on the product id, filtered by folio. A
            ' line whose product is missing from dtProducto drops out. The query is deferred, so
            ' Count and For Each each run it again.
            Dim consulta = From pedido In dtDocumento,
                               producto In dtProducto
                           Where pedido("CIDPRODU01") = producto("CIDPRODU01") AndAlso pedido("cfolio") = folio
                           Select pedido, producto
            Dim posicion = 0
            ' The upper bound is Count-1, so 3 lines give indices 0..2.
            ReDim Me.arreglo(consulta.Count + -1)
            For Each doctos In consulta
                ' Header fields, customer id, addresses and estado come from the first joined row
                ' only.
                If posicion = 0 Then
                    TxtFecha.Text = DateTime.Parse(doctos.pedido("Cfecha").ToString)
                    idCli = doctos.pedido("cidclien01").ToString
                    TxtNombre.Text = doctos.pedido("Crazonso01").ToString
                    TxtRfc.Text = doctos.pedido("crfc").ToString
                    TxtFechaVen.Text = DateTime.Parse(doctos.pedido("Cfechave01").ToString)
                    TxtNeto.Text = FormatNumber(doctos.pedido("Cbaseimp1").ToString, 2)
                    TxtImpuesto.Text = FormatNumber(doctos.pedido("Cnetoimp1").ToString, 2)
                    TxtTotal.Text = FormatNumber(doctos.pedido("Ctotal01").ToString, 2)
                    idDetalle = doctos.pedido("CIDDOCUM01").ToString
                    If sTipoSistema = "AdminPAQ" Then
                        ' The first address row is shown as the fiscal address and a second row,
                        ' if any, as the shipping address. With no rows, llenar exits while still
                        ' on the first line, so the grid stays empty and the header is only partly
                        ' filled.
                        dtDetalles = IClsDevuelveDts.DevuelveDTS("CNOMBREC01,CCOLONIA,CCIUDAD,CPAIS", "MGW10011", "WHERE CIDCATAL01=" & doctos.pedido("Cidclien01").ToString, 1).Tables(0)
                    Else
                        dtDetalles = ClsFuncionesTK.ConsultaParametros("SELECT CNOMBRECALLE as CNOMBREC01,CCOLONIA,CCIUDAD,CPAIS FROM admDomicilios WHERE CIDCATALOGO=@p0", CInt(doctos.pedido("Cidclien01")))
                    End If
                    If dtDetalles.Rows.Count = 0 Then
                        MsgBox("Debe asignar la dirección fiscal")
                        Exit Sub
                    Else
                        TxtDirCli.Text = Trim(dtDetalles.Rows(0)("CNOMBREC01").ToString) & " " & Trim(dtDetalles.Rows(0)("CCOLONIA").ToString) & " " & Trim(dtDetalles.Rows(0)("CCIUDAD").ToString) & " " & Trim(dtDetalles.Rows(0)("CPAIS").ToString)
                        ordCli1 = Trim(doctos.pedido("CTextoex01").ToString)
                    End If

                    If dtDetalles.Rows.Count > 1 Then
                        TxtDirEnv.Text = Trim(dtDetalles.Rows(1)("CNOMBREC01").ToString) & " " & Trim(dtDetalles.Rows(1)("CCOLONIA").ToString) & " " & Trim(dtDetalles.Rows(1)("CCIUDAD").ToString) & " " & Trim(dtDetalles.Rows(1)("CPAIS").ToString)
                    Else
                        TxtDirEnv.Text = "N/A"
                    End If

                    If CDbl(doctos.pedido("cunidade01").ToString) > 0 Then
                        estado = 1
                    Else
                        estado = 0
                    End If
                End If
                ' limpia emptied the grid before this loop, so the newly added row's index equals
                ' posicion.
                DgvPedidos.Rows.Add()
                DgvPedidos.Rows(posicion).Cells(0).Value = Trim(doctos.producto("Ccodigop01").ToString)
                DgvPedidos.Rows(posicion).Cells(1).Value = Trim(doctos.producto("Cnombrep01").ToString)
                DgvPedidos.Rows(posicion).Cells(2).Value = FormatNumber(doctos.pedido("Cunidades").ToString, 2)
                DgvPedidos.Rows(posicion).Cells(3).Value = FormatNumber(doctos.pedido("Cprecio").ToString, 3)
                DgvPedidos.Rows(posicion).Cells(4).Value = FormatNumber(doctos.pedido("Creferen01").ToString, 2)
                DgvPedidos.Rows(posicion).Cells(5).Value = FormatNumber(doctos.pedido("Cdescuen01").ToString, 2)
                DgvPedidos.Rows(posicion).Cells(6).Value = FormatNumber(doctos.pedido("Cimporte02").ToString, 3)
                DgvPedidos.Rows(posicion).Cells(7).Value = FormatNumber(doctos.pedido("CTOTAL1").ToString, 2)
                DgvPedidos.Rows(posicion).Cells(8).Value = FormatNumber(doctos.pedido("Cpresupt01").ToString, 3)
                Dim its = Mid(doctos.pedido("Cfechaex01").ToString, 1, 10)
                ' Only the first 10 characters (the date part) are shown. The cell stays blank
                ' when the value is empty or is 30/12/1899, the zero date of COM/OLE dates.
                If Mid(doctos.pedido("Cfechaex01").ToString, 1, 3) <> "" And its <> "30/12/1899" Then
                    DgvPedidos.Rows(posicion).Cells(9).Value = its
                End If
                DgvPedidos.Rows(posicion).Cells(10).Value = Trim(doctos.pedido("Cobserva01").ToString)
                DgvPedidos.Rows(posicion).Cells(11).Value = doctos.producto("CidProdu01").ToString
                DgvPedidos.Rows(posicion).Cells(12).Value = doctos.pedido("Cidmovim01").ToString
                DgvPedidos.Rows(posicion).Cells(13).Value = doctos.pedido("Cidalmacen").ToString
                ' Called once per line before posicion is incremented, so the index passed matches
                ' the grid row just filled.
                busca(CInt(doctos.pedido("CIDPRODU01").ToString), CInt(doctos.pedido("Cidalmacen").ToString), CDbl(doctos.pedido("Cunidades").ToString), posicion, Trim(doctos.producto("Cnombrep01").ToString))
                posicion = posicion + 1
            Next
            If sTipoSistema = "AdminPAQ" Then
                ' The customer code lookup uses idCli, which was stored from the first joined row.
                TxtCodigo.Text = IClsDevuelveDts.DevuelveValor("Ccodigoc01", "mgw10002", "WHERE  Cidclien01=" & idCli, "S")
            Else
                TxtCodigo.Text = ClsFuncionesTK.ConsultaParametros("SELECT CCODIGOCLIENTE FROM admClientes WHERE CIDCLIENTEPROVEEDOR=@p0", idCli).Rows(0)(0).ToString
            End If
            ' Reads the tracking row for this folio, joining the concept table on Ident = Estado
            ' and restricting it to ctipodoc 10. Only the first returned row is used below.
            dtDetalles = IClsDevuelveDts.DevuelveDTS("E.Clave,S.Estado,S.Etiquetas,S.Agrupa_lot,S.Observacio",
                                                 "tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado ",
                                                 "WHERE Cfolio=" & folio & " AND E.ctipodoc=10", 5).Tables(0)
            ' Label priority: "Surtido!!!" when estado is 4, otherwise the concept's Clave,
            ' otherwise "Sin liberar" with the status reset to 0.
            If estado = 4 Then
                LblEdo.Text = "Surtido!!!"
            ElseIf dtDetalles.Rows.Count > 0 Then
                LblEdo.Text = Trim(dtDetalles.Rows(0)("Clave"))
            Else
                LblEdo.Text = "Sin liberar"
                estatusPedido = 0
            End If
            If dtDetalles.Rows.Count > 0 Then
                estatusPedido = dtDetalles.Rows(0)("Estado")
                ChkEtiqueta.Checked = dtDetalles.Rows(0)("Etiquetas")
                ChkReetiqueta.Checked = dtDetalles.Rows(0)("Agrupa_lot")
                CmbMotivo.SelectedValue = dtDetalles(0)("Observacio")
            End If
            ' With estado 1, a status below 4 or above 9 enables the motive group and both
            ' buttons, while statuses 4 through 9 enable none of the three.
            If estado = 1 Then
                If estatusPedido < 4 Then 'para poder ser cancelado y solicitado
                    GrpMotivo.Enabled = True
                    BtnCanPedido.Enabled = True
                    BtnSolicitud.Enabled = True
                ElseIf estatusPedido = 2 Or estatusPedido = 3 Then 'cancelar sin motivo
                    BtnCanPedido.Enabled = True
                    BtnSolicitud.Enabled = True ' solicitar sin motivo y cancelar sin motivo
                ElseIf estatusPedido > 9 Then ' cuando el pedido ya ha sido surtido
                    GrpMotivo.Enabled = True
                    BtnCanPedido.Enabled = True
                    BtnSolicitud.Enabled = True
                End If
                ' While estado is 1, labelling and the embark, release and verify tools are on
                ' whatever the tracking status; otherwise all of them are switched off.
                Grpetiqueta.Enabled = True
                TstEmbarque.Enabled = True
                tstLibera.Enabled = True
                tstVerifica.Enabled = True
            Else
                'ESTADO=4 SURTIDO
                GrpMotivo.Enabled = False
                Grpetiqueta.Enabled = False
                TstEmbarque.Enabled = False
                tstLibera.Enabled = False
                tstVerifica.Enabled = False
            End If


            ' Trims the grid values and clears the status message once loading succeeds.
            IClsLlenaControl.TrimDataGridView(DgvPedidos)
            IClsLlenaControl.Mensaje(LblInfo, picMensajes)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Cancels in this order: a reason must be chosen, the user must answer Yes, the typed password
    ''' must equal the trimmed claveUser, and the folio must parse. Only then is the document marked
    ''' cancelled, the status-9 tracking entry recorded and the form reset.
    ''' </summary>
    Private Sub BtnCanPedido_Click(sender As Object, e As EventArgs) Handles BtnCanPedido.Click
        Try
            Dim opc As MsgBoxResult
            Dim cveCancela As String
            IClsLlenaControl.Mensaje(LblInfo, picMensajes)
            If CmbMotivo.Text = "" Then
                IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Debe selecionar un motivo para la cancelación del documento", 4)
                Exit Sub
            End If
            ' The second button is the default, so pressing Enter does not cancel. Only Yes goes on.
            opc = MsgBox("Deseas cancelar este documento..verifica si tu motivo de cancelación es el correcto!!", MsgBoxStyle.YesNoCancel + MsgBoxStyle.DefaultButton2)
            If opc = MsgBoxResult.Yes Then
                ' Only claveUser is trimmed, so spaces typed in txtPwd make the comparison fail;
                ' on a mismatch the box is emptied.
                If txtPwd.Text <> claveUser.Trim Then
                    IClsLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 2)
                    txtPwd.Text = ""
                    LblInfo.Focus()
                    Exit Sub
                End If

                Dim folio As Long
                If Not Long.TryParse(Trim(TxtNoPedido.Text), folio) Then
                    IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El número de pedido no existe", 3)
                    Exit Sub
                End If
                If sTipoSistema = "AdminPAQ" Then
                    ' Marks the document cancelled, not affected and printed, matching both the
                    ' folio and the document concept chosen in CmbTipoDoc.
                    IClsManttoTablas.operacion("UPDATE MGW10008 SET Ccancelado=1,Cafectado=0,Cimpreso =1 WHERE cfolio = " & folio & " AND Cidconce01 = " & tipoDocto)
                Else
                    ClsFuncionesTK.ConsultaParametros("UPDATE admDocumentos SET CCANCELADO=1,CAFECTADO=0,CIMPRESO=1 WHERE CFOLIO=@p0 AND CIDCONCEPTODOCUMENTO=@p1", folio, tipoDocto)
                End If
                cveCancela = CmbMotivo.SelectedValue
                ' Records tracking status "9" with the reason key from the combo's SelectedValue.
                seguimientos("9", cveCancela)
                IClsLlenaControl.limpiarControl(Me, True)
                DgvPedidos.Rows.Clear()
                TxtNoPedido.Text = ""
                TxtNoPedido.Focus()
                IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El pedido ha sido cancelado", 3)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for a non-empty box. It checks existence against CNUMEROD01 by text equality,
    ''' while llenar later matches cfolio after parsing the text as a Long.
    ''' </summary>
    Private Sub TxtNoPedido_LostFocus(sender As Object, e As EventArgs) Handles TxtNoPedido.LostFocus
        Try


            If TxtNoPedido.Text <> "" Then
                Dim find As EnumerableRowCollection(Of DataRow) = From pedido In dtDocumento
                                                                  Where pedido("CNUMEROD01") = TxtNoPedido.Text
                                                                  Select pedido

                If find.Count = 0 Then
                    IClsLlenaControl.Mensaje(LblInfo, picMensajes, "El número de pedido no existe", 3)
                    limpia()
                    Exit Sub
                Else
                    limpia()
                    GrpMotivo.Enabled = True
                    llenar()

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub CmbTipoDoc_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbTipoDoc.SelectedIndexChanged
        ' The cancel update filters by this value, so the selected document type decides which
        ' document gets cancelled.
        tipoDocto = CInt(CmbTipoDoc.SelectedValue)
    End Sub

    ''' <summary>
    ''' Resets the order view: clears controls and grid, unchecks the labelling options, disables
    ''' the motive group, blanks the state label and sets the totals to "0.000".
    ''' </summary>
    Private Sub limpia()
        IClsLlenaControl.limpiarControl(Me, False)
        DgvPedidos.Rows.Clear()
        ChkEtiqueta.Checked = False
        ChkReetiqueta.Checked = False
        GrpMotivo.Enabled = False
        LblEdo.Text = ""
        TxtNeto.Text = "0.000"
        TxtImpuesto.Text = "0.000"
        TxtTotal.Text = "0.000"
    End Sub
End Class
