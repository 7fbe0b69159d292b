' Nombres que sólo usa FrmVts03 (Envíos parciales) y que no están en las demás piezas.
Partial Public Class FrmVts03
    Inherits System.Windows.Forms.Form

    'tipo de mensaje (tipoMsn de CLSLlenaControl.Mensaje)
    Private Const CONST_error As Short = 2
    Private Const CONST_preven As Short = 1
    Private Const CONST_normal As Short = 3

    'ident de un renglón de entrega parcial que aún no está en LOG_ENTREGAS_PARCIALES (la tabla le da su ident al guardar)
    Private Const CONST_nuevo As Integer = 0
    Private Const CONST_actualizaG As Integer = 0
    Private Const CONST_actualizaC As Integer = 0

    'columnas de fecha de dgvEntregasP (fechanue, fechar)
    Private Const CONST_FechaX As Integer = 1
    Private Const CONST_FechaX2 As Integer = 3

    'los controles quedan bloqueados mientras carga el proceso en segundo plano
    Private Const sDepuracion As Boolean = True

    'decimales de las cantidades
    Private ReadOnly Property CONST_Redondeoc As Integer
        Get
            Return OdbConnection.iDecimalesUnidades
        End Get
    End Property

    'el clic sólo actúa sobre el renglón actual de dgvEntregasP
    Private ReadOnly Property gintActualizar As Integer
        Get
            If dgvEntregasP.CurrentCell Is Nothing Then Return -1
            Return dgvEntregasP.CurrentCell.RowIndex
        End Get
    End Property

    Private NotInheritable Class CLSVariablesGlobales
        'decimales de las cantidades de la empresa abierta
        Public Shared ReadOnly Property DECIMALES As Integer
            Get
                Return OdbConnection.iDecimalesUnidades
            End Get
        End Property
    End Class
End Class
