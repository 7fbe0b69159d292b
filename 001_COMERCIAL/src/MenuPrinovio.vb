Imports ObviLio.Updater
Public Class MenuPrinovio
    '===SE DECLARAN ALGUNAS VARIABLES POR UTILIZAR
    Private aem As New ClsAEM                               ' Se instancia la clase ClsAEM
    '===Se declaran las clases que se utilizarán para Configurar y Llenar Automáticamente los controles del Formulario.
    Dim ICLSLlenaControl As New CLSLlenaControl              'Instanciar la Clase para Llenar Controles
    Dim ICLSConfiguraControl As New CLSConfiguraControl     'Instanciar la Clase para Configurar los Controles
    Dim ICLSDevuelveDts As New CLSdevuelveDts 'Instanciar la clase que devuelve dts

    Dim idtema, nombrea, idtemq, nombreq As String  ' Se capturan estos datos para poder hacer la copia de la tabla
    Dim image As Image  '' Se guarda la imagen porque no se puede transportar porque es un objeto y es lo importante de Acceso Directo
    Dim bol As Boolean  '' Se usa para no tener que recurrir a otra tabla y que traiga todo lo necesario con un solo dato que es esta tabla

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        'Cierra la forma de acuerdo al botón presionado
        Me.Close()
    End Sub
    Private Sub pbagr_Click(sender As Object, e As EventArgs) Handles pbagr.Click
        Try
            ' Uses the name and id captured by the last dgv_dispo selection event, not the row
            ' under the mouse.
            aem.PasaDatoDerecha(dgv_dispo, dgv_usados, image, nombrea, idtema)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub pbelim_Click(sender As Object, e As EventArgs) Handles pbelim.Click
        Try
            ' Uses the pair captured from dgv_usados, kept apart from the dgv_dispo pair.
            aem.PasaDatoIzquierda(dgv_dispo, dgv_usados, image, nombreq, idtemq)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tstModificar_Click(sender As Object, e As EventArgs) Handles tstModificar.Click
        Try
            aem.bandera(pbagr, pbelim, dgv_dispo, dgv_usados, tstGuardar, tstModificar, True) 'Activa todos los controles para poder modificar
            ' The order buttons start disabled in the designer and bandera does not touch them, so
            ' they are switched on here.
            Button1.Enabled = True
            Button2.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub tstGuardar_Click(sender As Object, e As EventArgs) Handles tstGuardar.Click
        Try
            aem.GuardarAccesos(dgv_usados, dgv_dispo, bol)          'Guarda en bd lo que se haya hecho
            bandera(bol)    '' Desactiva el menu
            Button1.Enabled = bol
            Button2.Enabled = bol
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub MenuPrinovio_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ICLSConfiguraControl.InicializaForm(Me, "Accesos directos")   'Se le pasan por parámetros los datos al método para que nos configure la Form de acuerdo a los permisos del usuario
            '==Invoca al Método que Desactiva los Controles del Formulario mientras Carga la información.
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 0)
            ' Carga_Accesos lifts this lock at its end; any other load path has to unlock the form
            ' too.
            ICLSLlenaControl.BloqueaControl(Me, True)

            Carga_Accesos()  '' Método que es donde se se cargan las tablas

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgv_dispo_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_dispo.SelectionChanged
        Try
            aem.ItemSeleccD(dgv_dispo, nombrea, idtema)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgv_usados_SelectionChanged(sender As Object, e As EventArgs) Handles dgv_usados.SelectionChanged
        Try
            aem.ItemSeleccU(dgv_usados, nombreq, idtemq)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgv_dispo_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_dispo.CellContentClick
        Try
            aem.ItemSeleccD(dgv_dispo, nombrea, idtema)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub dgv_usados_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgv_usados.CellContentClick
        Try
            aem.ItemSeleccU(dgv_usados, nombreq, idtemq)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Moves the current used shortcut one place up; the first row stays where it is.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try

            Dim r As Integer
            r = dgv_usados.CurrentRow.Index 'iNDICE DE LA FILA ACTUAL

            If r = 0 Then
                Exit Sub
            End If

            Dim lineaAux As DataGridViewRow 'Linea para el intercambio

            lineaAux = dgv_usados.Rows(r)
            ' A row can sit in the grid only once, so it is taken out before being reinserted.
            ' With r = 3 it lands at index 2 and the old row 2 shifts to 3.
            dgv_usados.Rows.RemoveAt(r)
            dgv_usados.Rows.InsertRange(r - 1, lineaAux)

            ' Column 0 is the visible image column; pointing CurrentCell at the hidden id column
            ' would throw. Keeping the moved row current lets repeated clicks carry it further.
            dgv_usados.CurrentCell = dgv_usados.Rows(r - 1).Cells(0)  'Posicionar en el cambio

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Try
            Dim r As Integer
            r = dgv_usados.CurrentRow.Index 'iNDICE DE LA FILA ACTUAL

            ' The last row, at index Count - 1, cannot move down.
            If r = dgv_usados.Rows.Count - 1 Then
                Exit Sub
            End If

            Dim lineaAux As DataGridViewRow 'Linea para el intercambio

            lineaAux = dgv_usados.Rows(r)
            dgv_usados.Rows.RemoveAt(r)
            dgv_usados.Rows.InsertRange(r + 1, lineaAux)

            dgv_usados.CurrentCell = dgv_usados.Rows(r + 1).Cells(0)  'Posicionar en el cambio

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs) Handles Panel3.Paint

    End Sub
    ''' <summary>
    ''' Switches between view and edit: True enables both lists, the arrows and Guardar.
    ''' </summary>
    Private Sub bandera(ByVal bol As Boolean)
        Try
            pbagr.Enabled = bol
            pbelim.Enabled = bol
            dgv_dispo.Enabled = bol
            dgv_usados.Enabled = bol
            tstGuardar.Enabled = bol
            ' In VB this reads as Enabled = (bol = 0). True converts to -1, so Modificar is
            ' enabled exactly when bol is False, the opposite of the other controls.
            tstModificar.Enabled = bol = 0
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub Carga_Accesos()
        Try
            ' Both grids are emptied first so rows from an earlier load are not kept beside the
            ' new ones.
            dgv_dispo.Rows.Clear()
            dgv_usados.Rows.Clear()
            aem.StrRutaDatos = My.Forms.FrmPrincipal.PRutaEmpresa
            aem.LlenaCatalogo(lblMensajes, picMensajes, dgv_aux, dgv_dispo, dgv_usados, bol)
            bandera(bol)
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 0)
            ICLSLlenaControl.BloqueaControl(Me, False)

        Catch ex As Exception
            ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", 0)
            ICLSLlenaControl.BloqueaControl(Me, False)
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub MenuPrinovio_HandleDestroyed(sender As Object, e As System.EventArgs) Handles MyBase.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub
End Class
