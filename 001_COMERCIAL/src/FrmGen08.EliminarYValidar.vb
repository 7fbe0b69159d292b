' Deletes the selected row of several catalog grids from tblconceptostk and keeps, for each row of
' dgvCatAlmacenes, a comma list of chosen concept or warehouse codes. Selecting a row in
' dgvCatAlmacenes refills dgvCatAConcep from a query picked by the row's description and
' OdbConnection.sTipoSistema. The new rows are pre-ticked from the row's stored list, and a
' selection mode is set from the row's identifier. In mode 2, checkbox clicks go through
' BackgroundWorker5 so that only one row stays ticked. In other modes the click is copied straight
' into the selec column, and AgregarCodigos writes the ticked codes back to dtCatAlmacenes. The
' remaining handlers filter typed keys and undo edits that leave a grid cell blank.
Imports System.ComponentModel
Imports System.Data.OleDb
Imports System.Data.DataTable
Imports System.Data.SqlClient

Partial Public Class FrmGen08
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The ident comes from the current planning row, and the filter also requires clave 'PNOP' and
    ''' ctipodoc 70, so only that concept type with that ident is removed. Errors are shown in a
    ''' message box and not rethrown, so the worker still completes and the data is reloaded.
    ''' </summary>
    Private Sub EliminarCatPlaneacion()
        Try
            ICLSManttoTablas.operacion("DELETE FROM tblconceptostk WHERE clave='PNOP' and ctipodoc=70 and ident = " & CLng(dgvCatPlaneacion.CurrentRow.Cells("Pident").Value))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern as the planning delete, restricted to ctipodoc 80 for the current row of
    ''' dgvCatGDNLaborales.
    ''' </summary>
    Private Sub EliminarCatGenerales()
        Try
            ICLSManttoTablas.operacion("DELETE FROM tblconceptostk WHERE ident = " & CLng(dgvCatGDNLaborales.CurrentRow.Cells("DNident").Value) & " AND  ctipodoc= 80")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Same pattern, restricted to ctipodoc 91 for the current row of dgvCatIMoldes.
    ''' </summary>
    Private Sub EliminarCatIngenieria()
        Try
            ICLSManttoTablas.operacion("DELETE FROM tblconceptostk WHERE ident = " & CLng(dgvCatIMoldes.CurrentRow.Cells("IMident").Value) & " AND ctipodoc = 91")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' fichaCarga selects which tab's catalog to delete from, and no branch handles value 3. Each
    ''' branch runs only when the grid has more than one row, so a grid holding a single row is
    ''' skipped.
    ''' </summary>
    Private Sub BackgroundWorker4_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker4.DoWork
        Select Case fichaCarga
            Case 0
                ' Either of the two sales grids having rows is enough to call EliminarCatVentas.
                If dgvCatVentas.Rows.Count > 1 Or dgvCatVCierreP.Rows.Count > 1 Then
                    EliminarCatVentas()
                End If
            Case 1
                If dgvCatPlaneacion.Rows.Count > 1 Then
                    EliminarCatPlaneacion()
                End If
            Case 2
                If dgvCatIMoldes.Rows.Count > 1 Then
                    EliminarCatIngenieria()
                End If
            Case 4
                If dgvCatTesoreria.Rows.Count > 1 Then
                    EliminarCatTesoreria()
                End If
            Case 5
                If dgvCatGDNLaborales.Rows.Count > 1 Then
                    EliminarCatGenerales()
                End If
        End Select
    End Sub
    ''' <summary>
    ''' Reloads the form's data after every run of the worker, including when nothing was deleted or
    ''' the delete reported an error.
    ''' </summary>
    Private Sub BackgroundWorker4_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker4.RunWorkerCompleted
        MandarCargarDatos()
    End Sub
    ''' <summary>
    ''' datCargados = 1 keeps this from running while the form first loads. Mode 4 and
    ''' datCargadosConceptos = 0 are set first so that dgvCatAConcep_SelectionChanged does not call
    ''' AgregarCodigos while the concept grid's DataSource is being replaced; otherwise the stored
    ''' list could be overwritten from a half-loaded table.
    ''' </summary>
    Private Sub dgvCatAlmacenes_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCatAlmacenes.SelectionChanged
        If datCargados = 1 Then
            modoSeleccionGrid = 4
            datCargadosConceptos = 0

            Dim DescripcionAgr As String = dgvCatAlmacenes.CurrentRow.Cells("Adescrip").Value
            Dim ClaveAgr As String

            ' A null key becomes an empty string, which later skips the pre-ticking step.
            If dgvCatAlmacenes.CurrentRow.Cells("Aclave").Value Is DBNull.Value Then
                ClaveAgr = ""
            Else
                ClaveAgr = Trim(dgvCatAlmacenes.CurrentRow.Cells("Aclave").Value)
            End If
            Dim Identificador As String = dgvCatAlmacenes.CurrentRow.Cells("Aident").Value
            ' The match is case-insensitive because of CompareMethod.Text. "Salida" is tested
            ' before "Entrada", so a description containing both loads document type 33. Every
            ' query adds a constant 'False' AS selec column, so all rows start unticked.
            If InStr(1, DescripcionAgr, "Salida", CompareMethod.Text) > 0 Then
                Dim dtsConc As New DataSet
                ' Three data sources are used depending on the system type; the final Else reads
                ' the document-type view with ID 17.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsConc = ICLSDevuelveDts.DevuelveDTS("ccodigoc01 AS codigo, cnombrec01 AS descrip, 'False' AS selec", "MGW10006", "WHERE ciddocum01 = 33")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtsConc = ICLSDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO AS codigo, CNOMBRECONCEPTO AS descrip, 'False' AS selec", "admConceptos", "WHERE CIDDOCUMENTODE = 33")
                Else
                    dtsConc = ICLSDevuelveDts.DevuelveDTS("ID AS codigo, Value AS descrip, 'False' AS selec", "vwcboDocumentType", "where Section = 'Productos' and ID = 17")
                End If
                dgvCatAConcep.DataSource = dtsConc.Tables(0)
                dttCatAConcep = dtsConc.Tables(0)
            ElseIf InStr(1, DescripcionAgr, "Entrada", CompareMethod.Text) > 0 Then
                Dim dtsConc As New DataSet
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsConc = ICLSDevuelveDts.DevuelveDTS("ccodigoc01 AS codigo, cnombrec01 AS descrip, 'False' AS selec", "MGW10006", "WHERE ciddocum01 = 32")
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtsConc = ICLSDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO AS codigo,CNOMBRECONCEPTO AS descrip, 'False' AS selec", "admConceptos", "WHERE CIDDOCUMENTODE=32")
                Else
                    dtsConc = ICLSDevuelveDts.DevuelveDTS("ID AS codigo, Value AS descrip, 'False' AS selec", "vwcboDocumentType", "where Section = 'Productos' and ID = 16")
                End If
                dgvCatAConcep.DataSource = dtsConc.Tables(0)
                dttCatAConcep = dtsConc.Tables(0)
            Else
                ' If the description has neither word, warehouses are listed instead of concepts.
                ' The aliases codigo, descrip and selec stay the same, so the steps below work
                ' unchanged.
                Dim dtsAlma As New DataSet
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsAlma = ICLSDevuelveDts.DevuelveDTS("ccodigoa01 AS codigo, cnombrea01 AS descrip, 'False' AS selec", "MGW10003", "")
                Else
                    If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                        dtsAlma = ICLSDevuelveDts.DevuelveDTS("CCODIGOALMACEN AS codigo,CNOMBREALMACEN AS descrip, 'False' AS selec", "admAlmacenes", "")
                    Else
                        dtsAlma = ICLSDevuelveDts.DevuelveDTS("DepotID AS codigo,DepotName AS descrip, 'False' AS selec", "orgDepot", "where OwnedBusinessEntityID = 1")
                    End If
                End If

                dgvCatAConcep.DataSource = dtsAlma.Tables(0)
                dttCatAConcep = dtsAlma.Tables(0)
            End If
            ICLSLlenaControl.TrimDataGridView(dgvCatAConcep)
            ' codigo is only hidden, not removed, because ActivarCodigos and AgregarCodigos still
            ' read it.
            dgvCatAConcep.Columns("codigo").Visible = False

            ' For example, a stored key "A1,B2," ticks the rows whose codigo is A1 or B2.
            If ClaveAgr <> "" Then ActivarCodigos(ClaveAgr, dgvCatAConcep)

            ' Identificador is a String, and VB converts it to compare with these numeric cases.
            ' Only mode 2 changes click handling in the code shown here, and identifiers 1 and 7
            ' select it. An identifier not listed keeps mode 4.
            Select Case Identificador
                Case 6 'General
                    modoSeleccionGrid = 0
                Case 5 'Caja Chica
                    modoSeleccionGrid = 3
                Case 4 'Bancos
                    modoSeleccionGrid = 7
                Case 3 'Cierre Mensual
                    modoSeleccionGrid = 1
                Case 8 'Entrada Manual Producto
                    modoSeleccionGrid = 6
                Case 9 'Entrada Manual Material
                    modoSeleccionGrid = 6
                Case 12 'Parcialidades
                    modoSeleccionGrid = 5
                Case 13 'Relación de Guias
                    modoSeleccionGrid = 5
                Case 10 'Cuenta Recurso
                    modoSeleccionGrid = 0
                Case 2 ' Ventas
                    modoSeleccionGrid = 0
                Case 1 'Planeación
                    modoSeleccionGrid = 2
                Case 7 ' Ingeniería
                    modoSeleccionGrid = 2
                Case 0 ' General
                    modoSeleccionGrid = 0
                Case 11 ' Módulo de Compras
                    modoSeleccionGrid = 5
                Case 21 ' Traspaso Producto
                    modoSeleccionGrid = 4
                Case 22 ' Traspaso Material
                    modoSeleccionGrid = 4
            End Select
            ' Re-enables saving of codes on selection change now that the grid is fully loaded.
            datCargadosConceptos = 1
        End If
    End Sub
    ''' <summary>
    ''' Splits the list on commas and, for each piece, scans every row except the new-row
    ''' placeholder. Pieces are compared without trimming and case-sensitively, which matches the
    ''' format AgregarCodigos writes.
    ''' </summary>
    Private Sub ActivarCodigos(codigos As String, ByRef grid As DataGridView)
        Dim separador() As Char = {","}
        Dim cadenas() As String = codigos.Split(separador)
        For i As Integer = 0 To cadenas.Length - 1
            For j As Integer = 0 To grid.Rows.Count - 1
                If Not grid.Rows(j).IsNewRow AndAlso Convert.ToString(grid.Item("codigo", j).Value) = cadenas(i).ToString() Then
                    grid.Rows(j).Cells("ACselec").Value = "True"
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' In mode 2 the click is handed to BackgroundWorker5, which watches the checkbox edit. If the
    ''' worker is already running, saltarEspera = 1 ends its loop and makes the completed handler
    ''' start it again. In other modes any cell click, not only one on ACselec, rebuilds the stored
    ''' codes.
    ''' </summary>
    Private Sub dgvCatAConcep_CellContentClick(sender As Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvCatAConcep.CellContentClick
        If modoSeleccionGrid = 2 Then
            If e.ColumnIndex = dgvCatAConcep.Columns("ACselec").Index Then
                If BackgroundWorker5.IsBusy Then
                    saltarEspera = 1
                Else
                    BackgroundWorker5.RunWorkerAsync()
                End If
            End If
        Else
            If e.ColumnIndex = dgvCatAConcep.Columns("ACselec").Index Then
                ' GetEditedFormattedValue returns the value the checkbox shows before it is
                ' committed. For example, clicking an unticked box gives "True", which is copied
                ' into the bound table at the same row index.
                Dim valor As String = dgvCatAConcep.CurrentCell.GetEditedFormattedValue(dgvCatAConcep.CurrentRow.Index, DataGridViewDataErrorContexts.Commit)
                dttCatAConcep.Rows(dgvCatAConcep.CurrentRow.Index)("selec") = valor
            End If
            AgregarCodigos()
        End If
    End Sub
    ''' <summary>
    ''' Both flags are reset at the start of each run. Only an originally unticked cell is watched:
    ''' the loop polls the pending value until it differs from the original or a new click sets
    ''' saltarEspera. cajaCheckGrid becomes 1 only for a False-to-True change, so unticking is
    ''' ignored here.
    ''' </summary>
    Private Sub BackgroundWorker5_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker5.DoWork
        cajaCheckGrid = 0
        saltarEspera = 0
        Dim ValOriginal As String = ""
        Dim Valsigui As String
        If IsDBNull(dgvCatAConcep.CurrentCell.Value) Then
            ValOriginal = "False"
        Else
            ValOriginal = dgvCatAConcep.CurrentCell.Value
        End If
        Valsigui = dgvCatAConcep.CurrentCell.GetEditedFormattedValue(dgvCatAConcep.CurrentRow.Index, DataGridViewDataErrorContexts.Commit)
        If ValOriginal = "False" Then
            Do While ValOriginal <> Valsigui And saltarEspera = 0
                Valsigui = dgvCatAConcep.CurrentCell.GetEditedFormattedValue(dgvCatAConcep.CurrentRow.Index, DataGridViewDataErrorContexts.Commit)
            Loop

            If Valsigui = "True" And saltarEspera = 0 Then
                cajaCheckGrid = 1
            End If
        End If
    End Sub
    ''' <summary>
    ''' After a tick, every other row is unticked in both the grid and the table, leaving exactly
    ''' one selected code. The loop stops at Rows.Count - 2, which leaves out the last grid row.
    ''' </summary>
    Private Sub BackgroundWorker5_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker5.RunWorkerCompleted
        If cajaCheckGrid = 1 Then
            For i As Integer = 0 To dgvCatAConcep.Rows.Count - 2
                If i <> dgvCatAConcep.CurrentRow.Index Then
                    dgvCatAConcep.Rows(i).Cells("ACselec").Value = False
                    dttCatAConcep.Rows(i)("selec") = "False"
                Else
                    dgvCatAConcep.CurrentRow.Cells("ACselec").Value = True
                    dgvCatAConcep.CurrentRow.Cells("ACselec").Value = True
                    dttCatAConcep.Rows(dgvCatAConcep.CurrentRow.Index)("selec") = "True"
                End If
            Next
            AgregarCodigos()
        End If
        ' A click that arrived while the worker was busy restarts it, unless salirForm shows the
        ' form is closing.
        If saltarEspera = 1 And salirForm = 0 Then
            BackgroundWorker5.RunWorkerAsync()
        End If
    End Sub
    ''' <summary>
    ''' Saves the selection whenever the grid loses focus, provided it has more than one row.
    ''' </summary>
    Private Sub dgvCatAConcep_LostFocus(sender As Object, e As EventArgs) Handles dgvCatAConcep.LostFocus
        If dgvCatAConcep.RowCount > 1 Then
            AgregarCodigos()
        End If
    End Sub
    Private Sub dgvCatAConcep_SelectionChanged(sender As Object, e As EventArgs) Handles dgvCatAConcep.SelectionChanged
        If datCargadosConceptos = 1 Then
            AgregarCodigos()
        End If
    End Sub
    ''' <summary>
    ''' Builds the list with a comma after each ticked code. For example, rows A1 (True), B2 (False)
    ''' and C3 (True) give "A1,C3,", and no ticked rows give an empty string. The result goes into
    ''' the clave column of dtCatAlmacenes, using the current dgvCatAlmacenes row index as the table
    ''' row index.
    ''' </summary>
    Private Sub AgregarCodigos()
        Dim codigos As String = ""
        For i As Integer = 0 To dttCatAConcep.Rows.Count - 1
            Dim valor As String = ""
            valor = dttCatAConcep.Rows(i)("selec").ToString()
            If valor = "True" Then
                If codigos = "" Then
                    codigos = Trim(dttCatAConcep.Rows(i)("codigo").ToString()) & ","
                Else
                    codigos = codigos & Trim(dttCatAConcep.Rows(i)("codigo").ToString()) & ","
                End If
            End If
        Next
        dtCatAlmacenes.Rows(dgvCatAlmacenes.CurrentRow.Index)("clave") = codigos
    End Sub
    ''' <summary>
    ''' Each key press clears the message label. The text is limited to three characters, and
    ''' letters are accepted and converted to upper case while other characters are suppressed.
    ''' </summary>
    Private Sub txtIdEmpresa_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtIdEmpresa.KeyPress
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "")
        If e.KeyChar = vbTab Then SendKeys.Send("{TAB}")
        If e.KeyChar = "," Then
            SendKeys.Send("{delete}")
            Exit Sub
        End If

        If Len(txtIdEmpresa.Text) >= 3 Then
            e.Handled = True
            Exit Sub
        End If

        If Char.IsLetter(e.KeyChar) Then
            e.KeyChar = Char.ToUpper(e.KeyChar)
        Else
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' A blank or whitespace-only entry is undone with CancelEdit, which restores the previous cell
    ''' value instead of holding focus with e.Cancel.
    ''' </summary>
    Private Sub dgvCatVentas_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatVentas.CellValidating

        Dim strValor As String
        strValor = Trim(e.FormattedValue)
        If strValor = "" Then
            dgvCatVentas.CancelEdit()
        End If
    End Sub
    Private Sub txtDiasLT_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtDiasLT.KeyPress
        ICLSLlenaControl.Enteros(e, txtDiasLT, 0)
    End Sub
    ''' <summary>
    ''' Same blank-value rule for the sales period-close grid.
    ''' </summary>
    Private Sub dgvCatVCierreP_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatVCierreP.CellValidating

        Dim strValor As String
        strValor = Trim(e.FormattedValue)
        If strValor = "" Then
            dgvCatVCierreP.CancelEdit()
        End If
    End Sub
    ''' <summary>
    ''' Same blank-value rule for the planning grid.
    ''' </summary>
    Private Sub dgvCatPlaneacion_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatPlaneacion.CellValidating

        Dim strValor As String
        strValor = Trim(e.FormattedValue)
        If strValor = "" Then
            dgvCatPlaneacion.CancelEdit()
        End If
    End Sub
    Private Sub dgvCatIngenieria_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatIngenieria.CellValidating
    End Sub
    ''' <summary>
    ''' Same blank-value rule for the molds grid.
    ''' </summary>
    Private Sub dgvCatIMoldes_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatIMoldes.CellValidating

        Dim strValor As String
        strValor = Trim(e.FormattedValue)
        If strValor = "" Then
            dgvCatIMoldes.CancelEdit()
        End If
    End Sub
    ''' <summary>
    ''' Same blank-value rule for the treasury grid.
    ''' </summary>
    Private Sub dgvCatTesoreria_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatTesoreria.CellValidating
        Dim strValor As String
        strValor = Trim(e.FormattedValue)
        If strValor = "" Then
            dgvCatTesoreria.CancelEdit()
        End If
    End Sub
    ''' <summary>
    ''' Same blank-value rule for the general catalog grid.
    ''' </summary>
    Private Sub dgvCatGenerales_CellValidating(sender As Object, e As DataGridViewCellValidatingEventArgs) Handles dgvCatGenerales.CellValidating

        Dim strValor As String
        strValor = Trim(e.FormattedValue)
        If strValor = "" Then
            dgvCatGenerales.CancelEdit()
        End If
    End Sub
End Class
