' Manages an order form's attached documents, its concept choice and the splitting of a single
' product line into numbered parts. Attachments live in the company's Documentos\Pedidos folder,
' which is resolved under the application directory for the "LORLEREL I COMERCIAL" system type. A
' file belongs to the order shown in txtFolio when the part of its name before the last hyphen
' matches that folio, and the list view opens or deletes these files. Choosing a concept builds a
' filter of allowed concept codes, shows the catalog, then reads the choice back from
' FrmGen002_Busquedas to set the series, folio and concept id. Splitting takes two steps:
' btnDivProd_Click checks the grid and opens pnlDivCap with the quantity, then btnAcepDiv_Click
' fills dgvDivPart.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Math
Imports System.Data
Imports System.Data.SqlClient
Imports Core.Comercial.Documentos
Imports Core.Comercial.Inventarios
Imports Core.Sistema.Vinculación
Imports Core.Comercial.Facturas
Imports Interfaces.Comercial.Documentos
Imports System.IO
Imports Core.Sistema.Reportes
Imports Core.Sistema.TiposDatos


Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts the attachments of the current order and creates the folder first if it is missing.
    ''' For example, "1205-2.pdf" gives the prefix "1205" and is counted when txtFolio is "1205".
    ''' Names without a hyphen are ignored.
    ''' </summary>
    Public Function buscarArchivos()
        Dim carpeta = FrmPrincipal.PRutaEmpresa & "\Documentos\Pedidos\"
        If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            carpeta = My.Application.Info.DirectoryPath & carpeta
        End If
        If Directory.Exists(carpeta) = False Then
            Directory.CreateDirectory(carpeta)
        End If
        Dim dirInfo As New IO.DirectoryInfo(carpeta)
        Dim i As Integer = 0
        Dim arcInfo As IO.FileInfo
        For Each arcInfo In dirInfo.GetFiles
            If arcInfo.Name.Contains("-") = True Then
                ' LastIndexOf is used so that a folio that itself contains hyphens still matches;
                ' only the final suffix is cut off.
                Dim infoarchivo = arcInfo.Name.Substring(0, arcInfo.Name.LastIndexOf("-"))
                If infoarchivo = txtFolio.Text Then
                    i += 1
                End If
            End If
        Next
        Return i

    End Function

    Private Sub lswDoctos_KeyUp(sender As Object, e As KeyEventArgs) Handles lswDoctos.KeyUp
        If e.KeyCode = Keys.Delete AndAlso lswDoctos.SelectedItems.Count > 0 Then
            Dim respuesta As Integer = MsgBox("Desea eliminar el documento asociado al pedido", vbYesNo)
            ' 6 is the Yes result of MsgBox.
            If respuesta = 6 Then
                Dim archivo As String = FrmPrincipal.PRutaEmpresa & "\Documentos\Pedidos\" & lswDoctos.SelectedItems(0).Text
                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    archivo = My.Application.Info.DirectoryPath & archivo
                End If
                ' The file is deleted before its list item is removed, so if DeleteFile throws,
                ' the item stays listed.
                My.Computer.FileSystem.DeleteFile(archivo)
                lswDoctos.SelectedItems(0).Remove()
            End If
        End If
    End Sub

    Private Sub lswDoctos_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs) Handles lswDoctos.MouseDoubleClick
        Try
            ' With no selected item, SelectedItems(0) throws, and the Catch shows the message.
            Dim archivo As String = FrmPrincipal.PRutaEmpresa & "\Documentos\Pedidos\" & lswDoctos.SelectedItems(0).Text
            archivo = My.Application.Info.DirectoryPath & archivo
            ' Process.Start opens the file with the application associated with its extension.
            System.Diagnostics.Process.Start(archivo)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        pnlArchivos.Visible = False
    End Sub

    Private Sub tsbCancelarObserv_Click(sender As Object, e As EventArgs) Handles tsbCancelarObserv.Click
        pnlObserv.Visible = False
        DgvPedidos.Focus()
    End Sub
    Private Sub tsbAceptarObserv_Click(sender As Object, e As EventArgs) Handles tsbAceptarObserv.Click


        ' Only this button stores the observation text in the Cobserv column of the current grid
        ' row. Pressing Enter in txtObservDet just closes the panel.
        DgvPedidos.Item(Cobserv.Index, DgvPedidos.CurrentRow.Index).Value = txtObservDet.Text
        pnlObserv.Visible = False
        DgvPedidos.Focus()
    End Sub
    Private Sub DgvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellContentClick

    End Sub


    Private Sub lswDoctos_MouseLeave(sender As Object, e As EventArgs) Handles lswDoctos.MouseLeave
        pnlArchivos.Visible = False
    End Sub

    Private Sub btnConcep_Click(sender As Object, e As EventArgs) Handles btnConcep.Click

        Try
            Dim Cconceptos As String
            Dim m_iDtsAux As DataTable
            ' Configuration row ident 68 / ctipodoc 102 decides where the allowed concepts come
            ' from. When true, they come from this user's comma-separated list in tblconceptostk.
            ' Otherwise they are all concepts of document type 2.
            If CBool(IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=" & 68 & " and ctipodoc=" & 102, "S").Trim()) = True Then
                Cconceptos = IClsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " And ctipodoc=" & 1001, "S").Trim()
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    m_iDtsAux = IClsDevuelveDts.DevuelveDTS("ccodigoc01", "mgw10006", "WHERE ciddocum01=" & 2, 0).Tables(0)
                Else
                    m_iDtsAux = IClsDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO", "admConceptos", "where " & "CIDDOCUMENTODE=" & 2, 0).Tables(0)
                End If
                ' Starts as Nothing and stays Nothing only when no rows come back. This gives the
                ' "NULL" sentinel, matching what DevuelveValor yields for a missing value.
                Dim strCciddocum01 As String = Nothing
                For i As Integer = 0 To m_iDtsAux.Rows.Count - 1
                    strCciddocum01 &= m_iDtsAux(i)(0).ToString().Trim() & ","
                Next
                If strCciddocum01 Is Nothing Then
                    Cconceptos = "NULL"
                Else
                    ' Removes the trailing comma left by the loop, e.g. "A,B," becomes "A,B".
                    Cconceptos = strCciddocum01.Remove(strCciddocum01.LastIndexOf(","))
                End If
            End If
            If Cconceptos = "NULL" Then
                Dim Vxx As Boolean
                ' The same setting is read again. When it is on and the user has no concepts, the
                ' selection is blocked. When it is off, "0" is used instead.
                Vxx = CBool(IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=" & 68 & " And ctipodoc=" & 102, "S").Trim())
                If Vxx = True Then
                    MessageBox.Show("No hay concepto configurado para este usuario" & vbCr & "Favor de ir a Configuración/ Configuración general/ Permisos por conceptos y seleccionar el usuario para darle los permisos necesarios...")
                    Exit Sub
                End If
                Cconceptos = "0"
            Else
                ' Turns "A,B" into "A','B", so that the next line builds a condition like
                ' CCODIGOCONCEPTO in ('A','B').
                Cconceptos = Cconceptos.Replace(",", "','")
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Cconceptos = "Ccodigoc01 in ('" & Cconceptos & "')"
                Else
                    Cconceptos = "CCODIGOCONCEPTO in ('" & Cconceptos & "')"
                End If
            End If
            ' Each filter fragment ends with "AND ", so Catalogo appends its own condition. With
            ' "0", the filter asks for document type 0 instead of the code list.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                If Cconceptos <> "0" Then
                    Catalogo("ccodigoc01", "cnombrec01", "cidconce01", "mgw10006", "WHERE " & Cconceptos & " AND ciddocum01=2 AND ", txtConcepto, 0)
                Else
                    Catalogo("ccodigoc01", "cnombrec01", "cidconce01", "mgw10006", "WHERE ciddocum01=0 AND ", txtConcepto)
                End If
            Else
                If Cconceptos <> "0" Then
                    Catalogo("CCODIGOCONCEPTO", "CNOMBRECONCEPTO", "CIDCONCEPTODOCUMENTO", "admConceptos", "WHERE " & Cconceptos & " AND CIDDOCUMENTODE=2 AND ", txtConcepto, 0)
                Else
                    Catalogo("CCODIGOCONCEPTO", "CNOMBRECONCEPTO", "CIDCONCEPTODOCUMENTO", "admConceptos", "WHERE CIDDOCUMENTODE=0 AND ", txtConcepto)
                End If
            End If

            ' An empty GCodigo means nothing was picked in the catalog, and the form is left
            ' unchanged.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtDesConcep.Text = FrmGen002_Busquedas.GDescripcion.Trim
                Dim folio As Long
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Txtserie.Text = IClsDevuelveDts.DevuelveValor("cseriepo01", "mgw10006", "WHERE cidconce01=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                Else
                    Txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "where CIDCONCEPTODOCUMENTO=" & FrmGen002_Busquedas.Gidentificador, "S").Trim
                    ' For the admConceptos branch, a concept without a default series makes the
                    ' series box editable. Otherwise the default series is locked.
                    If Txtserie.Text = "NULL" Then
                        Txtserie.Text = ""
                        Txtserie.Enabled = True
                    Else
                        Txtserie.Enabled = False
                    End If
                End If

                ' iIdConcep and sSerie are set before the folio is computed and inicializaConcepto
                ' runs.
                iIdConcep = CInt(FrmGen002_Busquedas.Gidentificador)
                sSerie = Txtserie.Text
                folio = iClsFuncionesSDK.obtenFolio(txtConcepto.Text)
                txtFolio.Text = folio
                inicializaConcepto()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnDivProd_Click(sender As Object, e As EventArgs) Handles btnDivProd.Click
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "")
        Try
            ' When the grid has only one filled row, a blank row is added so that Item(0, 1)
            ' exists for the check below.
            If DgvPedidos.RowCount = 1 Then
                If DgvPedidos.Item(0, 0).Value = "" Then
                    Exit Sub
                Else
                    DgvPedidos.Rows.Add()
                End If
            End If
            DgvPedidos.PerformLayout()
            ' Splitting is allowed only while the order holds a single product: fewer than 3 rows
            ' and no code in the second row. Its quantity is read from row 0.
            If DgvPedidos.RowCount < 3 And DgvPedidos.Item(0, 1).Value = "" Then

                If DgvPedidos.Item(Ccantidad.Index, 0).Value <> "" Then
                    ubicaPanel(pnlDivCap)
                    pnlDivCap.Visible = True
                    ' Resets the split panel each time it opens: one part, no mode selected, an
                    ' empty result grid, and the quantity copied from row 0.
                    EstadoGrp(True)
                    txtDivPart.Text = "1"


                    dgvDivPart.Rows.Clear()
                    rdbDivOrd.Checked = False
                    rdbPzaOrd.Checked = False

                    txtDivCant.Text = DgvPedidos.Item(Ccantidad.Index, 0).Value

                Else
                    MsgBox("No existe cantidad en la partida que intenta seccionar", vbCritical + vbOKOnly)
                End If

            Else
                MsgBox("Solo se puede dividir un solo producto por pedido", vbOKOnly + vbInformation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtDivPart_TextChanged(sender As Object, e As EventArgs) Handles txtDivPart.TextChanged

    End Sub

    Private Sub txtObservDet_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtObservDet.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            pnlObserv.Visible = False
            DgvPedidos.Focus()
        End If
    End Sub

    Private Sub btnAcepDiv_Click(sender As Object, e As EventArgs) Handles btnAcepDiv.Click
        Try

            dgvDivPart.Rows.Clear()

            ' Rejects an empty or zero part value before any division is done.
            If txtDivPart.Text = "0" OrElse txtDivPart.Text = "" OrElse txtDivPart.Text = 0.0 Then
                MsgBox("Por favor introduce un valor diferente de 0", vbInformation + vbOKOnly)
                Exit Sub
            End If

            ' The quantity text must contain a period. Without one, spliter(1) throws and the
            ' Catch reports it. The integer and fractional digits are kept apart so that the
            ' fraction can be added back exactly.
            Dim spliter As String() = txtDivCant.Text.Split(CType(".", Char))
            Dim cantidad = CDbl(spliter(0))
            Dim decimales = CDbl(spliter(1))
            Dim num_partidas As Integer = 0
            Dim i As Integer = 0
            Dim continuar As Integer = 0
            Dim cadenavacia As String = ""

            ' This is the number of fractional digits. Scaling by 0.1 ^ numdeceros turns the
            ' digits back into a fraction, e.g. "50" with 2 digits gives 0.5.
            Dim numdeceros As Double = spliter(1).Length

            ' Pieces mode: txtDivPart is the quantity per part. Example: with "10.50" and 3, the
            ' remainder is 10 Mod 3 = 1 and continuar is Fix(3.5) = 3. This gives three rows of 3.
            If rdbPzaOrd.Checked Then

                num_partidas = cantidad Mod CDbl(txtDivPart.Text)
                continuar = CInt(Fix(txtDivCant.Text / CDbl(txtDivPart.Text)))
                Dim última_cantidad As Double

                If continuar > 99 Then
                    MsgBox("No se pueden generar más de 99 partidas", vbOKOnly)
                    dgvDivPart.Rows.Clear()
                    Exit Sub
                End If

                For i = 0 To continuar - 1
                    If (i < 9) Then
                        ' Labels are zero-padded up to nine: "Partida 01" to "Partida 09", then
                        ' "Partida 10".
                        cadenavacia = "Partida 0" & i + 1
                    Else
                        cadenavacia = "Partida " & i + 1
                    End If
                    dgvDivPart.Rows.Add(cadenavacia, FormatNumber(txtDivPart.Text, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.UseDefault))
                Next
                última_cantidad = cantidad - (CDbl(txtDivPart.Text) * i) + (decimales * 0.1 ^ numdeceros)


                If num_partidas <> 0 Then

                    If i < 9 Then
                        cadenavacia = "Partida 0" & i + 1
                    Else
                        cadenavacia = "Partida " & i + 1
                    End If
                    dgvDivPart.Rows.Add(cadenavacia, FormatNumber(última_cantidad, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.UseDefault))
                Else


                    ' When the integer part divides evenly, an extra row is added only for a
                    ' nonzero fraction. "9.25" by 3 adds 0.25, while "9.00" adds no row.
                    If Math.Round(última_cantidad, 2) <> 0 Then
                        If i < 9 Then
                            cadenavacia = "Partida 0" & i + 1
                        Else
                            cadenavacia = "Partida " & i + 1
                        End If
                        dgvDivPart.Rows.Add(cadenavacia, FormatNumber(última_cantidad, OdbConnection.iDecimalesUnidades, TriState.False, TriState.True, TriState.False))
                    End If

                End If

            Else

                ' Equal-shares mode: txtDivPart is the number of parts. Example: "10.00" in 3
                ' gives 3.333… per part.
                Dim cantidad_por_partida = CDbl(txtDivCant.Text) / CDbl(txtDivPart.Text)

                num_partidas = cantidad Mod CDbl(txtDivPart.Text)
                continuar = CInt(Fix(txtDivCant.Text / CDbl(txtDivPart.Text)))

                If CInt(txtDivPart.Text) > 99 Then
                    MsgBox("No se pueden generar más de 99 partidas", vbOKOnly)
                    dgvDivPart.Rows.Clear()
                    Exit Sub
                End If

                For i = 0 To CInt(txtDivPart.Text) - 1

                    If i < 9 Then
                        cadenavacia = "Partida 0" & i + 1
                    Else
                        cadenavacia = "Partida " & i + 1
                    End If
                    ' The last part takes whatever is left after the previous parts. If that
                    ' equals the share at six decimals, the plain share is shown. Otherwise the
                    ' share plus the leftover is shown.
                    If i = CInt(txtDivPart.Text) - 1 Then
                        Dim última As Double = txtDivCant.Text - (cantidad_por_partida * i)
                        If Math.Round(última, 6) = Math.Round(cantidad_por_partida, 6) Then
                            dgvDivPart.Rows.Add(cadenavacia, FormatNumber(cantidad_por_partida, OdbConnection.iDecimalesUnidades, TriState.UseDefault, TriState.UseDefault, TriState.True))
                        Else
                            dgvDivPart.Rows.Add(cadenavacia, FormatNumber(cantidad_por_partida + última, OdbConnection.iDecimalesUnidades))
                        End If
                    Else
                        dgvDivPart.Rows.Add(cadenavacia, FormatNumber(cantidad_por_partida, OdbConnection.iDecimalesUnidades, TriState.False, TriState.False, TriState.False))
                    End If
                Next
            End If

            If dgvDivPart.RowCount <> 1 Then
                ToolStripButton9.Enabled = True
            Else
                ToolStripButton9.Enabled = True 'solo se divide 1 si no quiere generar las partidas
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Hides the split panel without touching DgvPedidos. The rows built in dgvDivPart stay until
    ''' the panel is reopened.
    ''' </summary>
    Private Sub tsbCanDiv_Click(sender As Object, e As EventArgs) Handles tsbCanDiv.Click
        pnlDivCap.Visible = False
        EstadoGrp(True)
    End Sub

    Private Sub txtTipo_TextChanged(sender As Object, e As EventArgs) Handles txtTipo.TextChanged

    End Sub
End Class
