' Lets the user pick one of two system types by clicking two image labels, then confirm with a
' third label. The two flags hold the pick: clicking either label sets its own flag and clears the
' other, so at most one is true. Hovering raises a label two pixels and shows its highlighted
' image. Confirming stores the picked type name in the shared setting and the registry, then
' closes the form.
Imports Microsoft.Win32
Public Class FrmGen18
    ''' <summary>
    ''' Stays False until a label is clicked, so a fresh form has no pick.
    ''' </summary>
    Dim bSelecAdmin As Boolean
    Dim bSelecComer As Boolean

    Private Sub lblAdmin_Click(sender As Object, e As EventArgs) Handles lblAdmin.Click
        lblAdmin.Image = My.Resources.btnAdmin2
        lblComer.Image = My.Resources.btnComer
        bSelecAdmin = True
        bSelecComer = False
    End Sub

    Private Sub lblAdmin_MouseLeave(sender As Object, e As EventArgs) Handles lblAdmin.MouseLeave
        ' The picked label stays raised and highlighted after the pointer leaves.
        If bSelecAdmin = False Then
            lblAdmin.Location = New Point(10, 90)
            lblAdmin.Image = My.Resources.btnAdmin
        End If
    End Sub
    Private Sub lblAdmin_MouseMove(sender As Object, e As MouseEventArgs) Handles lblAdmin.MouseMove
        lblAdmin.Location = New Point(10, 88)
        lblAdmin.Image = My.Resources.btnAdmin2
    End Sub

    Private Sub lblComer_Click(sender As Object, e As EventArgs) Handles lblComer.Click
        lblComer.Image = My.Resources.btnComer2
        lblAdmin.Image = My.Resources.btnAdmin
        bSelecAdmin = False
        bSelecComer = True
    End Sub

    Private Sub lblComer_MouseLeave(sender As Object, e As EventArgs) Handles lblComer.MouseLeave
        ' Same rule as for the other label: only an unpicked label drops back.
        If bSelecComer = False Then
            lblComer.Location = New Point(210, 90)
            lblComer.Image = My.Resources.btnComer
        End If
    End Sub
    Private Sub lblComer_MouseMove(sender As Object, e As MouseEventArgs) Handles lblComer.MouseMove
        lblComer.Location = New Point(210, 88)
        lblComer.Image = My.Resources.btnComer2
    End Sub

    Private Sub lblBoton_Click(sender As Object, e As EventArgs) Handles lblBoton.Click
        ' With neither picked, sTipoSistema keeps whatever value it already held.
        If bSelecAdmin = True Then OdbConnection.sTipoSistema = "AdminPAQ"
        If bSelecComer = True Then OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"

        ' A choice made is written (CreateSubKey also opens the key that exists); with none, nothing is.
        If bSelecAdmin Or bSelecComer Then
            Registry.ClassesRoot.CreateSubKey(".xlns\xl360sys", RegistryKeyPermissionCheck.Default).SetValue("tipoSys", OdbConnection.sTipoSistema)
        End If

        MyBase.Dispose()
        Me.Close()
    End Sub
    Private Sub lblBoton_MouseLeave(sender As Object, e As EventArgs) Handles lblBoton.MouseLeave
        ' Moves the confirm label back down the two pixels the hover raised it.
        lblBoton.Location = New Point(5, 10)
    End Sub
    Private Sub lblBoton_MouseMove(sender As Object, e As MouseEventArgs) Handles lblBoton.MouseMove
        lblBoton.Location = New Point(5, 8)
    End Sub
End Class
