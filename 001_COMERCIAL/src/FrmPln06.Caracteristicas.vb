' Saves the characteristic combinations of a production order ('OP') and drives the form's
' new-order and split-line actions. guardaActualizaCaracteristicas reads the comma-separated
' entries that lstCaracteristicas holds. It resolves product and characteristic-value text to ids
' through iClsDevuelveDts, choosing AdminPAQ or other table and column names from sTipoSistema. It
' then inserts or updates rows in tblEstrucCaracteristicas through iClsManttoTablas.
' TsbNuevo_Click resets the shared lists and calls nuevo to clear the grid, and btnDivProd_Click
' opens the split panel only while the grid holds a single product line.
Imports LORLEREL_i_Producción.Librerias
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Security.Cryptography

Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each entry in lstCaracteristicas is "productCode,value1[,value2[,value3]],quantity", and
    ''' only entries whose code equals scodigoProd are stored under movement iIdUltimoMov. For
    ''' example, "ABC,Red,Large,10" has 4 fields, so it takes two characteristic ids, 0 for the
    ''' third, and quantity 10.
    ''' </summary>
    Private Sub guardaActualizaCaracteristicas(scodigoProd As String, iIdUltimoMov As Integer)
        ' Para guardar lo de tblEstrucCaracteristicas
        Dim iFolio As Integer
        Dim sSplitArreglo() As String
        Dim idProducto As Integer
        Dim bUnificaPartidas As Boolean
        Dim idCaract1 As Integer = 0, idCaract2 As Integer = 0, idCaract3 As Integer = 0
        Dim existeRegistro As Integer
        For iFolio = 0 To lstCaracteristicas.Count - 1
            Dim str As String = lstCaracteristicas(iFolio)
            sSplitArreglo = str.Split(",")
            'consultar el idproducto
            idProducto = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(sTipoSistema = "AdminPAQ", "MGW10005", "admproductos"), IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='", " where ccodigoproducto='") & Replace(scodigoProd, "'", "''") & "'", "I")


            bUnificaPartidas = (sSplitArreglo(0) = scodigoProd)
            If bUnificaPartidas Then
                Dim tresCaracteristicas As Boolean
                Dim soloDosCaracteristicas As Boolean
                Dim soloUnaCaracteristica As Boolean
                Dim cantidad As Double = 0
                ' The field count decides how many characteristics are present: 5 fields mean
                ' three, 4 mean two and 3 mean one, and the last field is always the quantity.
                tresCaracteristicas = sSplitArreglo.Length = 5
                If tresCaracteristicas Then
                    idCaract1 = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(sSplitArreglo(1), "'", "''") & "'", "I")
                    idCaract2 = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(sSplitArreglo(2), "'", "''") & "'", "I")
                    idCaract3 = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(sSplitArreglo(3), "'", "''") & "'", "I")
                    ' CDbl parses with the current culture and throws on text that is not a
                    ' number, which aborts the remaining entries.
                    cantidad = CDbl(sSplitArreglo(4))
                Else
                    soloDosCaracteristicas = sSplitArreglo.Length = 4
                    If soloDosCaracteristicas Then
                        idCaract1 = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(sSplitArreglo(1), "'", "''") & "'", "I")
                        idCaract2 = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(sSplitArreglo(2), "'", "''") & "'", "I")
                        idCaract3 = 0
                        cantidad = CDbl(sSplitArreglo(3))
                    Else
                        soloUnaCaracteristica = sSplitArreglo.Length = 3
                        If soloUnaCaracteristica Then
                            idCaract1 = iClsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidvalor01", "CIDVALORCARACTERISTICA"), IIf(sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(sTipoSistema = "AdminPAQ", "where cvalorca01='", "where cvalorcaracteristica='") & Replace(sSplitArreglo(1), "'", "''") & "'", "I")
                            idCaract2 = 0
                            idCaract3 = 0
                            cantidad = CDbl(sSplitArreglo(2))
                        End If
                    End If
                End If
                ' The lookup key is the movement, the product and all three characteristic ids,
                ' with 0 standing for an unused slot, so each distinct combination gets its own
                ' row.
                existeRegistro = iClsDevuelveDts.DevuelveValor("idvalor", "tblEstrucCaracteristicas", "where idcodpad='" & iIdUltimoMov & "' and idprodu01=" & idProducto & " and idcaract01=" & idCaract1 & " and idcaract02=" & idCaract2 & " and idcaract03=" & idCaract3, "I")

                ' The code treats 0 as "no matching row", and then inserts a new row tagged 'OP'.
                If existeRegistro = 0 Then
                    ' The quantity is written with InvariantCulture so the SQL always gets a '.'
                    ' decimal separator, for example 2.5 and not "2,5".
                    iClsManttoTablas.operacion("insert into tblEstrucCaracteristicas(idcodpad,idprodu01,idcaract01,idcaract02,idcaract03,cantidad,tipo) values('" & iIdUltimoMov & "'," & idProducto & "," & idCaract1 & "," & idCaract2 & "," & idCaract3 & "," & cantidad.ToString(Globalization.CultureInfo.InvariantCulture) & ",'OP')")
                Else
                    ' para modificar tblEstrucCaracteristicas
                    iClsManttoTablas.operacion("update tblEstrucCaracteristicas set idcaract01=" & idCaract1 & ",idcaract02=" & idCaract2 & ",idcaract03=" & idCaract3 & ",cantidad=" & cantidad.ToString(Globalization.CultureInfo.InvariantCulture) & " WHERE idvalor=" & existeRegistro)
                End If
            End If
        Next
    End Sub
    Private Sub modificacion()

    End Sub

    Private Sub picMensajes_LostFocus(sender As Object, e As EventArgs) Handles picMensajes.LostFocus
        ' Losing focus clears the message area by passing empty text to the shared message helper.
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 0)
    End Sub
    ''' <summary>
    ''' Switches the form to insert mode ("ALTA") and calls nuevo first. It then empties the
    ''' characteristic, formula and document lists so that entries from an earlier order are not
    ''' saved with the new one.
    ''' </summary>
    Private Sub TsbNuevo_Click(sender As Object, e As EventArgs) Handles TsbNuevo.Click
        Try
            sOperacion = "ALTA"
            nuevo()
            columna = 0
            lstCaracteristicas.Clear()
            lstFormulas.Clear()
            lstFrmDocto.Clear()
            dtpFechaPed.Value = Now
        Catch r As Exception
            MessageBox.Show(r.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the grid to one empty row, fetches the next folio, restores the stock customer and
    ''' focuses the series box, ready for the first line.
    ''' </summary>
    Private Sub nuevo()
        Try
            DgvPedidos.Rows.Clear()
            txtTotalProd.Text = ""
            Txtserie.Text = ""
            txtFolio.Text = dSiguienteFolio()
            txtObservOp.Text = ""
            clienteStock()
            lblEstado.Text = ""
            DgvPedidos.Rows.Add()
            ubicarCelda(0, 0)
            Txtserie.Focus()
            ' A new order can be split; btnDivProd_Click checks for a line with a quantity.
            btnDivProd.Enabled = 1
            ' In VB the Integer 1 converts to True, so these controls are enabled.
            txtFolio.Enabled = 1
            Txtserie.Enabled = 1

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Returns 1 when an 'OP' document with this folio and series already exists, otherwise 0. Mode
    ''' "S" returns text, and the code takes "NULL" to mean no row. CDec throws if the folio box is
    ''' empty or not numeric.
    ''' </summary>
    Private Function bBuscaFolio() As Byte
        bBuscaFolio = 0
        Dim dFolio As Decimal = CDec(txtFolio.Text.Trim)
        If iClsDevuelveDts.DevuelveValor("folio", "transacciodocto", "WHERE concep='OP' AND folio=" & dFolio.ToString(Globalization.CultureInfo.InvariantCulture) + " and serie='" & Replace(Txtserie.Text, "'", "''") + "'", "S").Trim <> "NULL" Then
            bBuscaFolio = 1
        End If
    End Function

    Private Sub txtFolio_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtFolio.KeyPress
        ' Key filtering is delegated to the shared numeros helper, which receives the event and
        ' the textbox.
        ICLSLlenaControl.numeros(e, txtFolio, 0, 0)
    End Sub

    Private Sub bttnCodigo_Click(sender As Object, e As EventArgs) Handles bttnCodigo.Click

    End Sub

    Private Sub lblEstado_Click(sender As Object, e As EventArgs) Handles lblEstado.Click

    End Sub

    Private Sub DgvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellContentClick

    End Sub

    ''' <summary>
    ''' Splitting is allowed only for an order with a single product line that has a quantity. The
    ''' panel is seeded with one division, piece mode and that line's quantity.
    ''' </summary>
    Private Sub btnDivProd_Click(sender As Object, e As EventArgs) Handles btnDivProd.Click
        Try
            Dim bBanderaDivisible As Boolean
            If DgvPedidos.RowCount = 1 Then
                ' The cell value is an Object, so an unset cell (Nothing) also compares equal to
                ' "" and the click is ignored.
                If DgvPedidos.Item(0, 0).Value = "" Then
                    Exit Sub
                End If
                If DgvPedidos.Rows.Count = 99 Then
                    MsgBox("No se pueden generar más de 99 partidas")
                    Exit Sub
                End If
                ' A second, empty row is added so that Item(2, 1) below exists when the grid had
                ' only one row.
                DgvPedidos.Rows.Add()
            End If
            DgvPedidos.PerformLayout()

            ' The order is divisible while the grid has at most two rows and column 2 of the
            ' second row is empty, that is, no second product has been entered.
            bBanderaDivisible = (DgvPedidos.RowCount < 3) And (DgvPedidos.Item(2, 1).Value = "")
            If bBanderaDivisible Then
                If DgvPedidos.Item(Ccantidad.Index, 0).Value <> "" Then
                    ubicaPanel(pnlDivCap)
                    pnlDivCap.Visible = True
                    ' The rest of the form is disabled through EstadoGrp(False) while the split
                    ' panel is open.
                    EstadoGrp(False)
                    txtDivPart.Text = "1"
                    txtDivPart.Focus()
                    dgvDivPart.Rows.Clear()
                    rdbDivOrd.Checked = False
                    rdbPzaOrd.Checked = True
                    txtDivCant.Text = DgvPedidos.Item(Ccantidad.Index, 0).Value
                Else
                    MsgBox("No existe cantidad en la partida que intenta seccionar", MsgBoxStyle.Exclamation)
                End If
            Else
                MsgBox("Solo se puede dividir un solo producto por pedido", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
