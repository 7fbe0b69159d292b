''' <summary>
''' Maintains cost-center concepts in tblConcepGastosPrinovio, where each stored row links one
''' concept code and name to one process. sTipoCentro must be set before the form loads: "PROD"
''' selects the production title and tipo 1, and any other value selects service and tipo 2.
''' DgvGastos holds the process key, the process name and the process id, and a third column of "0"
''' marks a row that has been picked but not yet saved. Choosing a process in the combo adds such a
''' pending row, and Analizar inserts one record per pending row and writes the real id back. The
''' code lookup reloads the saved rows through llenarGrid, tstGrafico deletes every row for the
''' code, and a key release in the grid deletes the selected row.
''' </summary>
Public Class FrmCos15


    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim iClsManttoTablas As New ClsManttoTablas
    Dim iCLSdevuelveDts As New CLSdevuelveDts
    Dim ICLSLlenaControl As New CLSLlenaControl

    ''' <summary>
    ''' Stays False while the combo is being bound in Load, so SelectedIndexChanged events raised by
    ''' the binding do not add grid rows.
    ''' </summary>
    Dim bEstado As Boolean = 0
    ''' <summary>
    ''' Only the exact text "PROD" counts as production; Nothing or any other text is treated as
    ''' service.
    ''' </summary>
    Public sTipoCentro As String


    Private Sub FrmCos15_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If sTipoCentro = "PROD" Then
            IClsConfiguraControl.InicializaForm(Me, "Centro de costo producción")
        Else
            IClsConfiguraControl.InicializaForm(Me, "Centro de costo servicio")
        End If

        ' The combo is bound before bEstado is set to True.
        cmbProcesos.DataSource = iCLSdevuelveDts.DevuelveDTS("id_pross,nombre", "procesos", "", 0).Tables(0)
        bEstado = 1
    End Sub

    Private Sub cmbProcesos_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbProcesos.SelectedIndexChanged

        If bEstado Then
            If txtCodigoP.Text <> "" And txtNombreP.Text <> "" Then
                ' Duplicates are detected by process name in column 1, not by id.
                If buscaProceso(cmbProcesos.Text) = 0 Then
                    ' The trailing "0" marks the row as pending so that tstAnalizar_Click will
                    ' insert it.
                    DgvGastos.Rows.Add(iCLSdevuelveDts.DevuelveValor("clave", "procesos", "where id_pross=" & cmbProcesos.SelectedValue, "S"), cmbProcesos.Text, "0")
                Else
                    MsgBox("El proceso ya fue asignado")
                End If
            Else
                MsgBox("El código y la descripción son necesarios", vbExclamation)
            End If

        End If


    End Sub

    ''' <summary>
    ''' Scans column 1 from the top and stops at the first match. An empty grid returns False, and
    ''' sProceso is only read.
    ''' </summary>
    Function buscaProceso(ByRef sProceso As String) As Boolean
        Dim bElemento As Boolean = 0

        For ndx As Integer = 0 To DgvGastos.Rows.Count - 1 Step 1
            If DgvGastos.Item(1, ndx).Value = sProceso Then
                bElemento = 1
                Exit For
            End If
        Next
        Return bElemento
    End Function

    Private Sub tstAnalizar_Click(sender As Object, e As EventArgs) Handles tstAnalizar.Click


        If txtCodigoP.Text <> "" And txtNombreP.Text <> "" Then

            If DgvGastos.Rows.Count > 0 Then
                For ndx As Integer = 0 To DgvGastos.Rows.Count - 1
                    ' Rows loaded by llenarGrid carry a real id here, so they are skipped. For
                    ' example, a grid with one saved row with id 5 and one new "0" row gives a
                    ' single insert.
                    If DgvGastos.Item(2, ndx).Value = "0" Then
                        ' The id is looked up again from the key in column 0, with quotes doubled.
                        Dim sIdProceso As String = iCLSdevuelveDts.DevuelveValor("id_pross", "procesos", "where clave='" & Replace(Convert.ToString(DgvGastos.Item(0, ndx).Value), "'", "''") & "'", "S")

                        If sTipoCentro = "PROD" Then


                            ' tipogasto and estado are always 0. Only the tipo value differs
                            ' between the two branches.
                            iClsManttoTablas.operacion("insert into tblConcepGastosPrinovio (codconcep,nomconcep,tipogasto,estado,idproceso,tipo)values('" +
                                                       Replace(txtCodigoP.Text, "'", "''") + "','" +
                                                       Replace(txtNombreP.Text, "'", "''") + "',0,0," +
                                                       sIdProceso + ",1)")

                        Else
                            iClsManttoTablas.operacion("insert into tblConcepGastosPrinovio (codconcep,nomconcep,tipogasto,estado,idproceso,tipo)values('" +
                                                       Replace(txtCodigoP.Text, "'", "''") + "','" +
                                                       Replace(txtNombreP.Text, "'", "''") + "',0,0," +
                                                       sIdProceso + ",2)")


                        End If
                        ' Replacing the marker with the id stops a second click from inserting the
                        ' row again, and lets the KeyUp delete find it by idproceso.
                        DgvGastos.Item(2, ndx).Value = sIdProceso

                    End If
                Next

                ' Shown even when no row was pending and nothing was inserted.
                MsgBox("La transacción se realizó de forma satisfactoria")

            Else
                MsgBox("Por lo menos un proceso debe ser asignado al centro de costos", MsgBoxStyle.Critical)
            End If

        Else
            MsgBox("El código y la descripción deben ser obligario", MsgBoxStyle.Critical)
        End If

    End Sub

    Private Sub tstFormula_Click(sender As Object, e As EventArgs) Handles tstFormula.Click
        txtCodigoP.Clear()
        txtNombreP.Clear()
        DgvGastos.Rows.Clear()
    End Sub

    Private Sub bttnCodigo_Click(sender As Object, e As EventArgs) Handles bttnCodigo.Click

        Try
            ' The lookup reads these shared values. The condition is left open with a trailing
            ' "and ".
            GCampo1 = "codconcep"
            GCampo2 = "nomconcep"
            GCampo3 = "tipo"
            Gtabla = "tblConcepGastosPrinovio"

            If sTipoCentro = "PROD" Then
                GCondicion = "where tipo=1 and "
            Else
                GCondicion = "where tipo=2 and "
            End If

            IClsConfiguraControl.BuscaF3(txtCodigoP, 0, 0, Nothing)

            ' An empty GCodigo means no choice was made, so the fields and the grid keep their
            ' contents.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtCodigoP.Text = FrmGen002_Busquedas.GCodigo
                txtNombreP.Text = FrmGen002_Busquedas.GDescripcion
                llenarGrid()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub


    Private Sub llenarGrid()
        Try

            DgvGastos.Rows.Clear()

            ' The columns come back in the same order the combo handler uses, but column 2 holds
            ' the stored idproceso instead of "0".
            With iCLSdevuelveDts.DevuelveDTS("clave,nombre,id_pross", "tblConcepGastosPrinovio CG inner join procesos PR on CG.idproceso=PR.id_pross", "where codconcep='" + Replace(txtCodigoP.Text, "'", "''") + "'", 0).Tables(0)

                For ndx As Integer = 0 To .Rows.Count - 1 Step 1
                    DgvGastos.Rows.Add(.Rows(ndx).Item(0), .Rows(ndx).Item(1), .Rows(ndx).Item(2))
                Next

            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tstGrafico_Click(sender As Object, e As EventArgs) Handles tstGrafico.Click
        Try
            If txtCodigoP.Text <> "" Then
                If MsgBox("Deseas eliminar este registro", vbYesNo) = vbYes Then
                    ' Removes every row with this code for any process and any tipo.
                    iClsManttoTablas.operacion("DELETE FROM tblConcepGastosPrinovio WHERE codconcep='" + Replace(txtCodigoP.Text, "'", "''") + "'")
                    txtCodigoP.Clear()
                    txtNombreP.Clear()
                    DgvGastos.Rows.Clear()
                    MsgBox("La transacción se completo de forma exitosa", MsgBoxStyle.Information)
                End If

            Else
                MsgBox("No hay elemento que eliminar", MsgBoxStyle.Exclamation)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub DgvGastos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvGastos.CellContentClick


    End Sub

    Private Sub DgvGastos_KeyUp(sender As Object, e As KeyEventArgs) Handles DgvGastos.KeyUp
        ' Fires on any key released in the grid. A pending "0" row yields a DELETE matching
        ' idproceso=0 before the row is dropped from the grid.
        If MsgBox("Deseas eliminar, el elemento seleccionado", vbYesNo) = vbYes Then
            iClsManttoTablas.operacion("Delete from tblConcepGastosPrinovio where idproceso=" & DgvGastos.Item(2, DgvGastos.CurrentRow.Index).Value & " and codconcep='" & Replace(txtCodigoP.Text, "'", "''") & "'")
            DgvGastos.Rows.RemoveAt(DgvGastos.CurrentRow.Index)
        End If
    End Sub

    Private Sub FrmCos15_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Disposes the form once its handle is gone, unless disposal is already under way.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
