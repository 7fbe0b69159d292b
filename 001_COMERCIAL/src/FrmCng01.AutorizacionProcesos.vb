' Manages which processes each user may run, keeping a user's rights as one integer that is the
' sum of the values of the processes granted. Selecting a user row expands that sum into ticks on
' the process grid, and changing ticks folds them back into the sum on the user table through
' AgregarAutorProcesos. Most handlers act only while datCargados holds a set value. The file also
' loads message texts for a selected sub-operation and adds new process rows to
' tblconfiguraciontk, whose values double the highest existing one.
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class FrmCng01
    Inherits System.Windows.Forms.Form

    Private Sub dgvAutorUsuarios_SelectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgvAutorUsuarios.SelectionChanged
        ' Only runs while datCargados is 1, so rebinding or loading elsewhere does not rewrite the
        ' ticks.
        If datCargados = 1 Then
            dgvAutorProcesos.Enabled = CInt(IIf(dgvAutorUsuarios.RowCount = 0, False, True))
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 1)
            Dim autoproces As String
            ' A null sum becomes "", then "0" below, so a user with no stored rights gets every
            ' process unticked.
            autoproces = CStr(IIf(dgvAutorUsuarios.CurrentRow.Cells("autoproces").Value Is System.DBNull.Value, "", dgvAutorUsuarios.CurrentRow.Cells("autoproces").Value.ToString.Trim))

            autoproces = CStr(IIf(autoproces = "", "0", autoproces))
            If autoproces = "0" Then
                For x As Integer = 0 To dgvAutorProcesos.RowCount - 1
                    dgvAutorProcesos.Rows(x).Cells("autoproces").Value = "False"
                Next
            Else
                ' Each process value is treated as one bit: the sum Mod twice the value is at
                ' least the value only when that bit is set, e.g. sum 5 with value 4 gives 5 Mod 8
                ' = 5, ticked, and with value 2 gives 5 Mod 4 = 1, unticked.
                For x As Integer = 0 To dgvAutorProcesos.RowCount - 1
                    Dim valor As Integer, valor_2 As Double

                    valor = CInt(dgvAutorProcesos.Rows(x).Cells("valor").Value)
                    valor_2 = valor * 2

                    Dim resultado As Integer
                    resultado = CInt(CInt(autoproces) Mod valor_2)


                    If (resultado >= valor) Then
                        dgvAutorProcesos.Rows(x).Cells("autoproces").Value = "True"
                    Else
                        dgvAutorProcesos.Rows(x).Cells("autoproces").Value = "False"
                    End If

                Next
            End If
        End If
    End Sub

    Private Sub dgvAutorProcesos_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAutorProcesos.LostFocus
        ' Moving the current cell to row 0 commits any pending tick edit before the sum is
        ' rebuilt.
        If datCargados = 2 Then
            If dgvAutorProcesos.RowCount > 1 Then
                dgvAutorProcesos.CurrentCell = dgvAutorProcesos("descrip", 0)
                AgregarAutorProcesos()
            End If
        End If
    End Sub

    Private Sub dgvAutorProcesos_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvAutorProcesos.SelectionChanged
        If datCargados = 1 Then
            If dgvAutorProcesos.RowCount > 0 Then
                ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 2)
                AgregarAutorProcesos()
            End If
        End If
    End Sub

    Private Sub dgvAutorProcesos_CellContentClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvAutorProcesos.CellContentClick
        ' The tick reaches the table and the user's sum as it is made.
        If e.ColumnIndex = dgvAutorProcesos.Columns("autoproces").Index Then
            dgvAutorProcesos.EndEdit()
            AgregarAutorProcesos()
        End If
    End Sub

    Private Sub AgregarAutorProcesos()
        Dim dmensaje As Integer
        dmensaje = 0
        Dim valor As String
        ' Reads the bound table, not the grid, so the tick must already be committed there; rows
        ' not ticked add nothing and an all-clear list gives 0.
        For x As Integer = 0 To dttAutorProcesos.Rows.Count - 1
            valor = ""
            valor = dttAutorProcesos.Rows(x).Item("autoproces").ToString
            If valor = "True" Then
                dmensaje = dmensaje + CInt(dttAutorProcesos.Rows(x).Item("valor").ToString)
            End If
        Next
        ' The user table is indexed by the grid's current row index, so this relies on the grid
        ' rows staying in table order.
        dttAutorUsuarios.Rows(dgvAutorUsuarios.CurrentRow.Index).Item("autoproces") = dmensaje
    End Sub

    Private Sub dgvSubopera_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSubopera.SelectionChanged
        ' datCargados is 1 only while this load runs and is always left at 0 afterwards.
        datCargados = 1
        If dgvSubopera.RowCount > 0 Then
            pnlMSN.Enabled = True
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 3)
            Dim cadena As String
            cadena = dgvSubopera.CurrentRow.Cells("asunto").Value.ToString

            txtAsunto.Text = Trim(dgvSubopera.CurrentRow.Cells("asunto").Value.ToString)
            txtMSN.Text = PreparaCadenaMemo(Trim(dgvSubopera.CurrentRow.Cells("cuerpo").Value.ToString), 1)
            txtFirma.Text = PreparaCadenaMemo(Trim(dgvSubopera.CurrentRow.Cells("firma").Value.ToString), 2)
            operacion = CInt(dgvSubopera.CurrentRow.Cells("operacion").Value)
            subopera = CInt(dgvSubopera.CurrentRow.Cells("subopera").Value)
            ' Subject, body and signature become editable only when the subject is exactly one
            ' space.
            txtAsunto.Enabled = CInt(IIf(cadena.Equals(" "), 1, 0))
            txtMSN.Enabled = CInt(IIf(cadena.Equals(" "), 1, 0))
            txtFirma.Enabled = CInt(IIf(cadena.Equals(" "), 1, 0))
        End If
        datCargados = 0
    End Sub

    Private Sub NuevoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles NuevoToolStripMenuItem.Click
        Dim dultimo As Integer
        ' New values double the highest existing value for document type 110, so each process
        ' keeps a distinct bit, e.g. highest 16 gives 32.
        dultimo = CInt(ICLSDevuelveDts.DevuelveValor("TOP 1 valor", "tblconfiguraciontk", "WHERE ctipodoc=110 ORDER BY valor DESC", "S").Trim)
        txtClave.Text = CStr(dultimo * 2)
        txtDescrip.Text = ""
        ' Shows the entry panel and locks the tabs and menu until it is accepted or cancelled.
        PnlProceso.Visible = CInt(IIf(True, 1, 0))
        TabControl1.Enabled = CInt(IIf(False, 1, 0))
        tstMenu.Enabled = CInt(IIf(False, 1, 0))
    End Sub

    Private Sub tsbCancelarMovEnl_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        ' Restores the layout set by the new-process command without saving anything.
        PnlProceso.Visible = CInt(IIf(False, 1, 0))
        TabControl1.Enabled = CInt(IIf(True, 1, 0))
        tstMenu.Enabled = CInt(IIf(True, 1, 0))
        txtDescrip.Focus()
    End Sub

    Private Sub txtClave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtClave.KeyPress
        ' Keystrokes in the key box are filtered through the shared numeric-input helper.
        ICLSLlenaControl.numeros(e, txtClave, True, False)
    End Sub

    Private Sub dgvAutorUsuarios_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvAutorUsuarios.CellContentClick

    End Sub

    Private Sub tsbAceptarMovEnl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbAceptarMovEnl.Click
        Try
            Dim iid As Integer
            ' The new ident follows the highest ident in the whole table, not only type 110 rows.
            iid = CInt(ICLSDevuelveDts.DevuelveValor("TOP 1 ident", "tblconfiguraciontk", "ORDER BY ident desc", "S").Trim)

            Dim visible As String
            visible = ".T."
            ' The validar column gets ".T." unless the system type is that name, in which case it
            ' gets "1".
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                visible = "1"
            End If

            ' CLng throws on an empty or non-numeric key, which the Catch reports while the panel
            ' stays open; doubled single quotes keep the description inside its SQL literal.
            ICLSManttoTablas.operacion("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc)" & _
                                       "VALUES(" & _
                                       CStr(iid + 1) & _
                                       "," & _
                                       CLng(txtClave.Text).ToString() & _
                                       ",'" & _
                                       txtDescrip.Text.Replace("'", "''") & _
                                       "'," & _
                                       visible & _
                                       ",110" & _
                                       ")")
            ' Reloads the process list so the new row appears, then rebinds both grids to the
            ' refreshed tables.
            CargarProcesos()
            dgvAutorProcesos.DataSource = dttAutorProcesos
            dgvUsuarios.DataSource = dttUsuarios


            PnlProceso.Visible = CInt(IIf(False, 1, 0))
            TabControl1.Enabled = CInt(IIf(True, 1, 0))
            tstMenu.Enabled = CInt(IIf(True, 1, 0))
            ' Clearing the selection leaves no user row current after the reload.
            dgvAutorUsuarios.ClearSelection()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
