' Nombres que sólo usa FrmVts08 (Pedidos) y que no están en las demás piezas.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    'renglón y columnas del producto que devuelve obtenerPrd (código, nombre, unidad, precio, id) y fórmulas de IVA
    Private Const Cero As Integer = 0, CER As Integer = 0, ceroU As Integer = 0, cerocero As Integer = 0, Cero2 As Integer = 0
    Private Const ceridoc2 As Integer = 0, eIdProd2 As Integer = 0, Seis As Integer = 0, quince As Integer = 0
    Private Const Uno As Integer = 1, CUNO As Integer = 1, cnumerounidadUno As Integer = 2
    Private Const Tres As Integer = 3, cuatro As Integer = 3, cincoinco As Integer = 3, diez As Integer = 3, eidproct As Integer = 4
    Private Const Siete As Integer = 7, Nueve As Integer = 9
    Private Const UnoCero As Double = 1.0
    'decimales del % de IVA
    Private Const PorcenIVADecDoc As Integer = 2

    'fórmula del IVA del concepto del pedido; iva10 es la que toma el sistema sin concepto (Uno)
    Private Enum eIvaDoc
        No = 0
        iva10 = 1
        Aplicar = 2
        Incluido = 3
        Por_Separado = 4
    End Enum

    'tipo de mensaje (tipoMsn de CLSLlenaControl.Mensaje)
    Private Enum TipoMsg As Short
        Info = 0
        Limpiar = 0
    End Enum
    Private NotInheritable Class eTipoMsg
        Public Const MsgInformacion As MsgBoxStyle = MsgBoxStyle.Information
    End Class

    'GroupDigits / UseParensForNegativeNumbers de FormatNumber
    Private NotInheritable Class eGrupoSep
        Public Const Si As TriState = TriState.True
        Public Const No As TriState = TriState.False
    End Class
    Private NotInheritable Class eNegativo
        Public Const Si As TriState = TriState.True
        Public Const No As TriState = TriState.False
    End Class

    'cliente que trabaja con existencias (stock): la fecha de producción se calcula al agregar el renglón
    Private Enum enuStock As Byte
        gvntlcktr = 4
    End Enum

    'modo (estatus) de DevuelveDTS de los conceptos del pedido (FoxPro / servidor SQL)
    Private Const enuDatosPedido As Byte = 0
    Private Const enuDatosPedidoC As Byte = 1

    'columnas de DgvPedidos que el código nombra de otra manera
    Private ReadOnly Property Ccodigop01 As DataGridViewColumn
        Get
            Return Ccodigo
        End Get
    End Property
    Private ReadOnly Property Cproducto As DataGridViewColumn
        Get
            Return Ccodigo
        End Get
    End Property
    Private ReadOnly Property Codigo As DataGridViewColumn
        Get
            Return Ccodigo
        End Get
    End Property
    Private ReadOnly Property Clave As DataGridViewColumn
        Get
            Return Ccodigo
        End Get
    End Property
    Private ReadOnly Property Descripcion As DataGridViewColumn
        Get
            Return Cnombre
        End Get
    End Property
    Private ReadOnly Property Cunidades As DataGridViewColumn
        Get
            Return Ccantidad
        End Get
    End Property
    Private ReadOnly Property Ccosto As DataGridViewColumn
        Get
            Return Cprecio
        End Get
    End Property
    Private ReadOnly Property Cdesc As DataGridViewColumn
        Get
            Return Cdescuento1
        End Get
    End Property
    Private ReadOnly Property Ci As Integer
        Get
            Return Cnombre.Index
        End Get
    End Property

    'marca de precio validado del renglón (columna oculta, se agrega la primera vez que se pide)
    Private mCvalidado As DataGridViewCheckBoxColumn
    Private ReadOnly Property Cvalidado As DataGridViewCheckBoxColumn
        Get
            If mCvalidado Is Nothing Then
                mCvalidado = New DataGridViewCheckBoxColumn With {.Name = "Cvalidado", .HeaderText = "Validado", .Visible = False}
                DgvPedidos.Columns.Add(mCvalidado)
            End If
            Return mCvalidado
        End Get
    End Property

    'los paneles del pedido quedan habilitados salvo mientras se carga el pedido
    Private Sub fraEstado()
        EstadoGrp(Not bgwLlenar.IsBusy)
    End Sub

    'cursor de espera al empezar la carga del pedido y normal al terminarla
    Private Sub bloqueaForma()
        Me.Cursor = If(Me.Cursor Is Cursors.WaitCursor, Cursors.Default, Cursors.WaitCursor)
    End Sub

    'avance inicial de la carga en segundo plano
    Private Sub intervaloBarraProg()
        If bgwLlenar.WorkerReportsProgress Then bgwLlenar.ReportProgress(0)
    End Sub

    'aviso de proceso activo al mandar el pedido a producir
    Private Sub flagProcesar()
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Espere un momento... proceso activo", 3)
    End Sub

    'precio de la lista derivada del producto (sistema sin conceptos); 0 si no hay precio
    Private Function listaTeknoprod(ByVal dvl As Double) As Double
        Try
            Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT Price FROM orgProductDerivedList WHERE ProductDerivedListID = @p0", dvl)
            If dt.Rows.Count > 0 Then Return CDbl(dt.Rows(0)(0))
        Catch ex As Exception
        End Try
        Return 0
    End Function
End Class
