Partial Public Class FrmCos08


    ''' <summary>
    ''' Columnas de dgvProrrateo por su contenido, tal como las llena tsbAceptarMovEnl_Click: 0 orden,
    ''' 1 costo capturado del movimiento, 2 unidades, 3 costo total, 4 prorrateo, 5 código,
    ''' 6 producto, 7 id del documento, 8 unidades del movimiento, 9 id del movimiento.
    ''' </summary>
    Private Class iCLSGrid
        Public Enum iEdit
            FolioOrden = 0
            costo = 0
            CostoActual = 1
            CostoPromedio = 1
            CostoNuevo = 4
            CodigoProd = 5
            Producto = 6
            IdDocto = 7
            Concepto = 7
            CantidadNuevo = 8
            CantidadActual = 8
            Movimiento = 9
        End Enum
    End Class

    ''' <summary>Tipo de consulta de DevuelveDTS: 0 devuelve la tabla de la empresa.</summary>
    Private Class IBase
        Public Class cGeneral
            Public Enum eTipoQuery As Byte
                Tabla = 0
            End Enum
        End Class
    End Class

    ''' <summary>Abre la base de la empresa antes de calcular el prorrateo.</summary>
    Private Class AbreBase
        Public Sub AbrirBD()
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Dim con As OleDb.OleDbConnection = OdbConnection.getConnection
                If con.State = ConnectionState.Closed Then con.Open()
            Else
                Dim con As SqlClient.SqlConnection = OdbConnection.getConnectionSQL
                If con.State = ConnectionState.Closed Then con.Open()
            End If
        End Sub
    End Class
    Private CON10 As New AbreBase

    ''' <summary>
    ''' Sólo el usuario que entró al sistema opera el prorrateo: sin sesión se avisa y se cierra la
    ''' pantalla.
    ''' </summary>
    Private Sub ValidaSesion()
        If String.IsNullOrEmpty(FrmPrincipal.SNomusuario) Then
            iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "La sesión no es válida: vuelva a entrar al sistema", CLSLlenaControl.iTipoImagen.Informar)
            Me.Close()
        End If
    End Sub

    ''' <summary>Registro de uso: deja la acción en el trace de la aplicación.</summary>
    Private Sub AnalticsStartSession()
        Trace.TraceInformation("FrmCos08.{0}|{1}", "tsbCancelarMovEnl", FrmPrincipal.SNomusuario)
    End Sub

    Private Sub FrmCos08_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IClsConfiguraControl.InicializaForm(Me, "Prorrateo de gasto extra")
        iNumDecimal = OdbConnection.iDecimalesUnidades
        For Each grb As GroupBox In crearLista(grb01, grb02, grb03)
            expanded.Add(True)
            grSize.Add(grb.Size)
        Next
    End Sub

End Class
