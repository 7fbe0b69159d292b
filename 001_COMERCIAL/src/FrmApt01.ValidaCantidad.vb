' Checks the quantity typed into txtCant when Enter is pressed and decides whether to pass it to
' checarDatos. Every keystroke first goes through iclsLlenaControl.numeros. When a configuration
' flag is on, the typed quantity plus the quantity in a grid row for the same product and order
' may not exceed txtCantProd. An empty box defaults to the pending quantity in txtCantRes. Amounts
' above pending need ValidaUsuario to approve txtPwd. Any exception is shown as a message box.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    Private Sub txtCant_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCant.KeyPress
        Dim nDisponible As Double
        Try
            iclsLlenaControl.numeros(e, txtCant, "S", OdbConnection.iDecimalesUnidades)

            If e.KeyChar = ControlChars.Cr Then
                For i = 0 To DgvEntradas.RowCount - 1
                    ' An empty box leaves the loop before CDbl runs, so no cap check happens for
                    ' it.
                    If txtCant.Text = "" Then
                        Exit For
                    End If
                    ' Example: typing 5 against a row holding 8 gives 13; with txtCantProd at 10
                    ' and the flag on, the entry is rejected.
                    nDisponible = CDbl(txtCant.Text) + DgvEntradas(CLMCantidad.Index, i).Value

                    Dim lBoolEntregasTotales As Boolean
                    ' The flag is queried again for every grid row.
                    lBoolEntregasTotales = CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "S"))

                    If lBoolEntregasTotales = True Then
                        If DgvEntradas(CLMCodigProd.Index, i).Value = TxtProd.Text And CmbOrdPro.Text.Trim = DgvEntradas(Clorden.Index, i).Value Then

                            If nDisponible > CDbl(txtCantProd.Text) Then

                                MessageBox.Show("No es posible revasar la cantidad a producir: " + txtCantProd.Text + " con la configuración de entregas totales." + vbCrLf + _
                                                "                                               Esta se encuentra en el modulo de confuguración, dentro del apartado de funcionalidad en la sección movimientos de almacén")
                                Return

                            End If
                        End If
                    End If
                Next
                If CDbl(txtCantRes.Text) <= 0 And txtCant.Text = "" Then
                    MessageBox.Show("Debes introducir una cantidad mayor a 0 ")
                    Return
                End If
                ' After copying pending, execution continues to the comparison below, which finds
                ' equality and reaches checarDatos at the Else branch.
                If CDbl(txtCantRes.Text) > 0 And txtCant.Text = "" Then
                    txtCant.Text = txtCantRes.Text
                Else

                    ' A quantity in the range (0, pending] is saved at once.
                    If CDbl(txtCant.Text) <= CDbl(txtCantRes.Text) And CDbl(txtCant.Text) > 0 And CDbl(txtCantRes.Text) > 0 Then

                        checarDatos()
                        Return
                    End If

                End If
                ' More than pending needs ValidaUsuario to return 4 (the password matches); on 2 it
                ' shows its own message and nothing is saved.
                If CDbl(txtCant.Text) > CDbl(txtCantRes.Text) Then
                    Dim cl As Byte
                    cl = ValidaUsuario(Trim(txtPwd.Text))
                    If cl = 4 Then
                        checarDatos()
                    End If
                Else
                    ' Reached for defaulted quantities and for zero or negative entries.
                    checarDatos()
                End If
            End If
        Catch ex As Exception
            ' Non-numeric text that reaches CDbl ends up here.
            MessageBox.Show(ex.Message)
        End Try

    End Sub


End Class
