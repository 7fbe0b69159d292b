' Turns a typed product code into the product's name, internal id and mold for the costing form.
' Enter in the code box becomes a Tab, so leaving the box runs the lookup in the LostFocus
' handler. That handler picks tables and columns by system type, checks that the code exists, then
' sets txtNombreP, idProd and iIdMolde. An unknown code shows an error instead.
Option Strict Off
Imports VB = Microsoft.VisualBasic
Imports System.Data.OleDb

Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    Private Sub txtCodigoP_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCodigoP.KeyPress
        ' Turning Enter into Tab moves focus out of the box, which runs the LostFocus lookup.
        If (Chr(System.Windows.Forms.Keys.Enter)) = e.KeyChar Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCodigoP_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCodigoP.KeyUp
        If e.KeyCode = Keys.Enter Then
            codProd()
        End If
    End Sub

    Private Sub txtCodigoP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCodigoP.LostFocus

        Dim Cod As String
        ' An empty box skips the lookup, so name, idProd and iIdMolde keep their earlier values.
        If txtCodigoP.Text <> "" Then
            ' The "AdminPAQ" system uses the Mgw10005 layout, the others the adm schema.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Single quotes are doubled inside the literal, so a code like A'1 is searched as
                ' 'A''1'.
                Cod = ICLSdevuelveDts.DevuelveValor("Ccodigop01", "Mgw10005", "WHERE Ccodigop01='" + txtCodigoP.Text.Replace("'", "''") + "'", "S").Trim
            Else
                Cod = ICLSdevuelveDts.DevuelveValor("CCODIGOPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" + txtCodigoP.Text.Replace("'", "''") + "'", "S").Trim
            End If
            ' The else branch treats the returned text "NULL" as a code that does not exist.
            If Cod <> "NULL" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    txtNombreP.Text = ICLSdevuelveDts.DevuelveValor("Cnombrep01", "Mgw10005", "WHERE Ccodigop01='" + txtCodigoP.Text.Replace("'", "''") + "'", "S").Trim
                    idProd = ICLSdevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" + txtCodigoP.Text.Replace("'", "''") + "'", "S").Trim
                Else
                    txtNombreP.Text = ICLSdevuelveDts.DevuelveValor("CNOMBREPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" + txtCodigoP.Text.Replace("'", "''") + "'", "S").Trim
                    idProd = ICLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "admProductos", "WHERE CCODIGOPRODUCTO='" + txtCodigoP.Text.Replace("'", "''") + "'", "S").Trim

                End If
                ' The mold of the product's optimal structure, as the F3 search takes it.
                iIdMolde = CInt(ClsFuncionesTK.ConsultaParametros("SELECT COALESCE(MAX(id_molde), 0) FROM estruc_producto WHERE idprodu01 = @p0 AND N_optimo = 1 AND padre = '0'", idProd).Rows(0)(0))
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Código de producto no existe", CLSLlenaControl.TipoMensaje.MENSAJE_ERROR)
                ' Focus moves to the message panel, not back to the code box.
                picMensajes.Focus()
            End If

        End If
    End Sub

    Private Sub rdbCostoAdmin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbCostoAdmin.Click

    End Sub

    Private Sub rdbCostotekno_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdbCostotekno.Click

    End Sub

    Private Sub txtPorVariable_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPorVariable.TextChanged

    End Sub
End Class
