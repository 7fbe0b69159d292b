' Cancels every coupon of a selected production order and filters the coupon grid by a chosen
' column. Option Compare Text makes string comparisons in this file case-insensitive, including
' the password check against claveUser. A cancellation needs a document id, a non-empty grid, the
' password and no printed active coupon. It then sets estatus 0 for the document, clears the grid
' filter, logs each grid row and calls nuevo.
Option Compare Text

Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    Private Sub tsbCancelar_Click(sender As Object, e As EventArgs) Handles tsbCancelar.Click
        Try
            If TxtIdDocto.Text = "" Then
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción", 4)
            Else
                If DgvCupones.Rows.Count > 0 Then
                    If txtPwd.Text = claveUser Then
                        ' This returns the document id only when some active coupon has impreso
                        ' above 0, so an empty or "NULL" result means nothing was printed.
                        Dim preimpreso As String = iClsDevuelveDts.DevuelveValor("distinct id_docto", "tblCupones", "where id_docto = " & CInt(TxtIdDocto.Text.Trim) & " and estatus = 1 and impreso > 0", "S")
                        If preimpreso = "" Or preimpreso = "NULL" Then
                            If MsgBox("Deseas cancelar la Orden de Produccion", MsgBoxStyle.YesNo) = vbYes Then
                                Dim c As Integer

                                ' Every coupon of the document gets estatus 0, including coupons
                                ' already at 0.
                                IClsManttoTablas.operacion("update tblCupones set estatus = 0 where Id_docto = " & CInt(TxtIdDocto.Text.Trim))
                                ' The filter is cleared before the loop so the log covers every
                                ' row of the table, not only the rows the filter showed.
                                CType(DgvCupones.DataSource, DataTable).DefaultView.RowFilter = ""

                                For c = 0 To DgvCupones.Rows.Count - 1

                                    Generar_Bitacora(CInt(TxtIdDocto.Text.Trim), TxtFolio.Text.Trim, IdUser, CInt(DgvCupones.Item("id_act", c).Value), CInt(DgvCupones.Item("cod_barra", c).Value), CInt(DgvCupones.Item("id_cupon", c).Value), "CANCELACIÓN DE CUPÓN", CInt(DgvCupones.Item("id_proceso", c).Value), CInt(DgvCupones.Item("id_conimp", c).Value))

                                Next
                                nuevo()
                                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Cancelada correctamente", 1)
                            End If
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "La Orden de Producción ya fue impresa, no es posible cancelarla", 3)
                        End If
                    Else
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 2)
                        txtPwd.Text = ""
                        txtPwd.Focus()
                    End If
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Selecciona una Orden de Producción válida", 4)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub txtFiltro_TextChanged(sender As Object, e As EventArgs) Handles txtFiltro.TextChanged
        Try
            Dim MDV As DataTable
            MDV = DgvCupones.DataSource
            ' Single quotes are doubled, so column cod_barra and text "O'B" give "[cod_barra] Like
            ' 'O''B%'". An expression the view rejects throws into the catch.
            MDV.DefaultView.RowFilter = String.Format("[" & cmbColumnas.SelectedItem.Value.ToString & "] Like '{0}%'", txtFiltro.Text.Trim.Replace("'", "''"))
        Catch ex As Exception
            If DgvCupones.DataSource IsNot Nothing Then ICLSLlenaControl.Mensaje(LblInfo, picMensajes, ex.Message, 2)
        End Try

    End Sub

    Private Sub cmbColumnas_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbColumnas.SelectedIndexChanged
        ' If the box held text, clearing it raises TextChanged, which refilters with an empty
        ' prefix.
        txtFiltro.Clear()
        txtFiltro.Focus()
    End Sub

End Class
