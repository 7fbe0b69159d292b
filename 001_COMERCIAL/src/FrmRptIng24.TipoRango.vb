' Lets the user pick how the report range is chosen: by folio, by date or free. Each handler acts
' only when its own button becomes checked. It then passes ten flags to estadoControl for that
' mode and clears the other two buttons, so only one mode stays selected.
Partial Public Class FrmRptIng24
    Inherits System.Windows.Forms.Form

    Private Sub rdbFolio_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFolio.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        If rdbFolio.Checked = True Then

            'ocultamos las variables que no se usan 
            Me.estadoControl(True, True, False, False, False, False, False, False, False, False)

            ' Clearing the other buttons raises their CheckedChanged events too, but their Checked
            ' test is False, so they skip the block and no loop forms.
            rdbFecha.Checked = False
            rdbLibre.Checked = False
        End If
    End Sub

    Private Sub rdbFecha_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbFecha.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        If rdbFecha.Checked = True Then

            'ocultamos las variables que no se usan 
            Me.estadoControl(False, False, True, True, False, False, False, False, False, False)

            rdbFolio.Checked = False
            rdbLibre.Checked = False
        End If
    End Sub

    Private Sub rdbLibre_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdbLibre.CheckedChanged
        Me.Cursor = Cursors.WaitCursor
        ' Free mode passes True for the last six flags, while folio and date each pass True for
        ' their own pair.
        If rdbLibre.Checked = True Then

            'ocultamos las variables que no se usan 
            Me.estadoControl(False, False, False, False, True, True, True, True, True, True)

            rdbFolio.Checked = False
            rdbFecha.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The toolbar cancel button closes the form and then disposes it.
    ''' </summary>
    Private Sub tsbCancelarMovEnl_Click(sender As System.Object, e As System.EventArgs) Handles tsbCancelarMovEnl.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Close()
        Me.Dispose()
    End Sub

End Class
