' Applies per-control permissions to the production-closing form and guards the choice of
' real-cost closing. Button2 reads permission flags for this form from a BarraRibbon instance and
' turns each flag into a visible or enabled state. When rdbReal is chosen, the user must confirm,
' and a refusal falls back to rdbMov.
Partial Public Class frmCos09
    Inherits System.Windows.Forms.Form

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        Dim Permisos As New BarraRibbon
        ' Permissions are fetched for this form's Name before any button key is read.
        Permisos.GetPermisos(Me.Name, "")


        ' Each key is passed exactly as written, so the panel uses BtnAbrir while the button
        ' itself uses btnAbrir1.
        pnlAbrir.Visible = CBool(Permisos.GetPermisosButton("BtnAbrir"))
        pnlMenu.Enabled = CBool(Permisos.GetPermisosButton("pnlMenu"))
        grbproceso.Enabled = CBool(Permisos.GetPermisosButton("grbproceso"))
        btnTerminar.Enabled = CBool(Permisos.GetPermisosButton("BtnTerminar"))
        btnCerrar.Enabled = CBool(Permisos.GetPermisosButton("BtnCerrar"))
        btnAbrir.Enabled = CBool(Permisos.GetPermisosButton("btnAbrir1"))
        btnActivar.Enabled = CBool(Permisos.GetPermisosButton("BtnActivar"))
        btnDesactivar.Enabled = CBool(Permisos.GetPermisosButton("BtnDesactivar"))
        btnCerrar.Enabled = CBool(Permisos.GetPermisosButton("BtnCerrar"))
        btnSalir.Enabled = CBool(Permisos.GetPermisosButton("BtnSalir"))

    End Sub

    Private Sub Panel30_Click(sender As Object, e As EventArgs) Handles Panel30.Click

    End Sub

    Private Sub rdbFolio_CheckedChanged(sender As Object, e As EventArgs) Handles rdbFolio.CheckedChanged

    End Sub

    Private Sub rdbLibre_CheckedChanged(sender As Object, e As EventArgs) Handles rdbLibre.CheckedChanged

    End Sub

    Private Sub rdbReal_CheckedChanged(sender As Object, e As EventArgs) Handles rdbReal.CheckedChanged

        If rdbReal.Checked = True Then
            ' Only an explicit No reverts the choice; Yes keeps the
            ' current raw-material costs.
            If MsgBox("Si eliges esta opción el proceso de cierre de producción afectará los costos de tus movimientos..." & ControlChars.Cr _
                       & "Dicha acción tomará el costo actual de tu materias primas y no el costo reflejado en tus movimientos" & ControlChars.Cr _
                       & "Deseas realizar de todos modos la operación", MsgBoxStyle.YesNo, "LORLEREL i Producción") = MsgBoxResult.No Then
                ' Unchecking raises this handler again with Checked False, so the prompt is
                ' skipped that second time.
                rdbReal.Checked = False
                rdbMov.Checked = True

            End If
        End If


    End Sub
End Class
