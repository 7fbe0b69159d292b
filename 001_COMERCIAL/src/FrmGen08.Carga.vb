Partial Public Class FrmGen08

    ''' <summary>
    ''' Carga inicial de la configuración general: une las listas de controles por día, de grids de
    ''' permisos y de grupos expandibles, bloquea la forma y carga los catálogos (BackgroundWorker2,
    ''' cuyo RunWorkerCompleted la desbloquea).
    ''' </summary>
    Private Sub FrmGen08_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ICLSConfiguraControl.InicializaForm(Me, "Configuración general")
        txtJornadaSem.AddRange({txtJornadaLun, txtJornadaMar, txtJornadaMir, txtJornadaJue, txtJornadaVir, txtJornadaSab, txtJornadaDom})
        txtComidaSem.AddRange({txtComidaLun, txtComidaMar, txtComidaMir, txtComidaJue, txtComidaVir, txtComidaSab, txtComidaDom})
        ' Mismo orden que los ctipodoc 1001..1004 de GuardarConfiguracion y btnUsuario_Click.
        lDgvPermisos.AddRange({dgvPedidos, dgvEntregas, dgvConsumos, dgvDevoluciones})
        ' ptbOpcN -> índice N-1 de expanded/grSize; el grupo empieza expandido con su tamaño de diseño.
        For i As Integer = 1 To 12
            Dim encontrados As Control() = Controls.Find("ptbOpc" & i, True)
            Dim grupo As Control = Nothing
            If encontrados.Length > 0 AndAlso encontrados(0).Parent IsNot Nothing Then grupo = encontrados(0).Parent.Parent
            expanded.Add(True)
            grSize.Add(If(grupo Is Nothing, Size.Empty, grupo.Size))
        Next
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", 4)
        ICLSLlenaControl.BloqueaControl(Me, True)
        BackgroundWorker2.RunWorkerAsync()
    End Sub

End Class
