' Nombres que sólo usa FrmGen22 y la creación de sus ayudantes.
Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    ' DevuelveDTS llena una sola tabla.
    Private Const cntTABLA As Integer = 0
    Private NotInheritable Class Declaraciones
        Public Const cntTABLA As Integer = 0
    End Class
    ' Posición de la ventana de búsqueda F3 (pos de CLSConfiguraControl.BuscaF3).
    Private Enum CamposBusqueda As Byte
        Tipo_num = cFND_grdEncima
    End Enum
    ' Proceso que autoriza cerrar una semana o un folio (AutorizaProceso).
    Private Const PROCESO_CIERRE As Integer = 6

    ''' <summary>Decimales de minutos y totales: los de unidades de la empresa.</summary>
    Private ReadOnly Property DecimalesVolumen As Integer
        Get
            Return OdbConnection.iDecimalesUnidades
        End Get
    End Property

    ''' <summary>Renglones capturados de dgvAsignacion (sólo ésos abren el calendario).</summary>
    Private ReadOnly Property NumRenglon As Integer
        Get
            Return dgvAsignacion.Rows.Count - If(dgvAsignacion.AllowUserToAddRows, 1, 0)
        End Get
    End Property

    ''' <summary>Crea los ayudantes de datos y de controles de la forma si aún no existen.</summary>
    Private Sub inicio()
        If iclsConfiguraControl Is Nothing Then iclsConfiguraControl = New CLSConfiguraControl()
        If iCLSdevuelveDts Is Nothing Then iCLSdevuelveDts = New CLSdevuelveDts()
        If iCLSLlenaControl Is Nothing Then iCLSLlenaControl = New CLSLlenaControl()
        If iClsManttoTablas Is Nothing Then iClsManttoTablas = New ClsManttoTablas()
        ' Días como los guarda la configuración de destajos (tblconfiguraciontk 661/663), en el
        ' orden de DayOfWeek: domingo = 0.
        If sDia Is Nothing Then sDia = New String() {"DOMINGO", "LUNES", "MARTES", "MIERCOLES", "JUEVES", "VIERNES", "SABADO"}
    End Sub

    ''' <summary>Deja en la salida de depuración el nombre del paso que se ejecuta.</summary>
    <Conditional("DEBUG")>
    Private Sub DejarMensajeEnModoDepuracion(<System.Runtime.CompilerServices.CallerMemberName> Optional paso As String = "")
        Debug.WriteLine("FrmGen22." & paso)
    End Sub
End Class
