' Nombres que sólo usa FrmVts07 (Facturas / Remisiones) y que no están en las demás piezas.
Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    'la etiqueta de título de la pestaña tiene tres nombres: el diseñador la crea como bdi (Name "lblPestaña")
    'y frmVts07_DevolucionComercial la llama LblTitulo; las tres son el campo lblPestaña
    Private Property bdi As Label
        Get
            Return lblPestaña
        End Get
        Set(value As Label)
            lblPestaña = value
        End Set
    End Property
    Private ReadOnly Property LblTitulo As Label
        Get
            Return lblPestaña
        End Get
    End Property

    'modo (estatus) de DevuelveDTS: las consultas del servidor SQL llevan el SELECT
    Private Enum enumTipoConexion As Byte
        AdminPaq = 0
        Sql = 1
        VelrilorWin = 1
    End Enum

    'tipo de mensaje (tipoMsn de CLSLlenaControl.Mensaje)
    Private Const True_Color_Info As Short = 0
    Private Const False_Color_Info As Short = 1
    Private Const enmProcesando As Short = 3
    Private Const enmBuscando As Short = 3

    'permiso del usuario sobre una opción de la forma ("107" facturar, "108" pedidos, "201" ver): 1 si tiene acceso
    Private Function TraeNivel(ByVal clave As String) As Integer
        Try
            Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT idacceso FROM tblaccesostks WHERE iduser = @p0 AND idacceso = @p1", FrmPrincipal.Usuario, clave)
            Return If(dt.Rows.Count > 0, 1, 0)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    'antes de moverse entre documentos avisa si aún hay un proceso en segundo plano
    Private Sub ProyectoEnProceso()
        If BackgroundWorker1.IsBusy OrElse BackgroundWorker2.IsBusy Then
            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... proceso activo", enmProcesando)
        End If
    End Sub
End Class
