' Nombres que el código usa y ningún otro archivo declara.
Partial Public Class FrmApt01
    Inherits System.Windows.Forms.Form

    ' Resultados de AutorizaProceso (1 pasa, 2 sin privilegio) y métodos de costeo del producto
    ' (1 PEPS, como lo lee ClsFuncionesTK.dCostoMP; 2 el otro caso que atiende esa misma función).
    Private Enum ExisteConfig
        Existe = 1
        SinPrivilegios = 2
        PEPS1 = 1
        PROMEDIO = 2
    End Enum
    Private Const PRIVILEGIO_ENTRADAS As Integer = 1
    Private Const TIENE_PRIVILEGIO As Integer = 1
    Private Const NO_TIENE_PRIVILEGIO As Integer = 2
    Private Const ERROR_CONTRASEÑA As Integer = 0
    Private Const IMAGEN_ERROR As Short = 2
    Private Enum DevuelveDatoCatalogoF3 As Byte
        Seleccionar = 0
    End Enum

    ' Índices de dgvCapaMulti (cSerieM 0 … cSelecMulti 10).
    Private Const col5 As Integer = 5
    Private Const col6 As Integer = 6
    Private Const col7 As Integer = 7
    Private Const elim1 As Integer = 9
    Private Const elim3 As Integer = 10

    ' Serie y folio partidos; buscaCod lee el tercer elemento.
    Private CodSerieFolio As String() = {"", "", ""}

    ' Columnas que el código nombra y la cuadrícula no tenía.
    Friend WithEvents cCantidadAt As New DataGridViewTextBoxColumn With {.Name = "cCantidadAt", .HeaderText = "Cantidad"}
    Friend WithEvents cDiferencia As New DataGridViewTextBoxColumn With {.Name = "cDiferencia", .HeaderText = "Diferencia"}
    Friend WithEvents UnidadM As New DataGridViewTextBoxColumn With {.Name = "UnidadM", .HeaderText = "Unidad"}
    Friend WithEvents cAlmacen As New DataGridViewTextBoxColumn With {.Name = "cAlmacen", .HeaderText = "Almacén"}
    Friend WithEvents cAmarre As New DataGridViewTextBoxColumn With {.Name = "cAmarre", .HeaderText = "Amarre"}

    Private Sub FrmApt01_AgregaColumnas(sender As Object, e As EventArgs) Handles Me.HandleCreated
        If cCantidadAt.DataGridView Is Nothing Then DgvEntradas.Columns.AddRange(cCantidadAt, cDiferencia)
        If UnidadM.DataGridView Is Nothing Then dgvSubProd.Columns.AddRange(UnidadM, cAlmacen, cAmarre)
    End Sub

    ' Otros nombres de columnas ya dibujadas.
    Private ReadOnly Property cCodigoP As DataGridViewColumn
        Get
            Return codigo
        End Get
    End Property
    Private ReadOnly Property CLMCodigProd As DataGridViewColumn
        Get
            Return codigo
        End Get
    End Property
    Private ReadOnly Property CLMCantidad As DataGridViewColumn
        Get
            Return cant
        End Get
    End Property
    Private ReadOnly Property Clorden As DataGridViewColumn
        Get
            Return Column5
        End Get
    End Property
    Private ReadOnly Property S_CodigoP As DataGridViewColumn
        Get
            Return cSubCod
        End Get
    End Property
    Private ReadOnly Property cCodigoPSub As DataGridViewColumn
        Get
            Return cSubCod
        End Get
    End Property
    Private ReadOnly Property Cantidad As DataGridViewColumn
        Get
            Return cSubCant
        End Get
    End Property
    Private ReadOnly Property S_BotonSub As DataGridViewColumn
        Get
            Return cSubSel
        End Get
    End Property
    Private ReadOnly Property S_Check As DataGridViewColumn
        Get
            Return cIdSel
        End Get
    End Property

    ''' <summary>Libera la memoria de los objetos ya sin uso (el árbol de seguimiento crea muchos).</summary>
    Private Sub LimpiarMEM()
        GC.Collect()
        GC.WaitForPendingFinalizers()
    End Sub

    ''' <summary>Cierra los paneles flotantes para que no queden dos abiertos a la vez.</summary>
    Private Sub MenuDoble()
        pnlMovCapas.Visible = False
        pnlCapasMulti.Visible = False
    End Sub

    ''' <summary>
    ''' Carga las entradas de DgvEntradas: la transacción propia y el documento del sistema por el
    ''' SDK (como FrmAlm05.Entradas). Quien llama abre y cierra el SDK.
    ''' </summary>
    Private Sub cargar()
        Dim sFecha As Date = dtpfechaMov.Value
        iclsFuncionesSDK.guardarTransaccion(sFecha.ToString("dd/MM/yyyy"), txtCodConcep.Text.Trim, DgvEntradas, "Produccion", 1, "(Ninguno)", "", 1, 0, 1, "", 0, 0, OdbConnection.tipoMovimiento, "PT", 0, "")
        Dim iIdOrden As Integer = iclsDevuelveDts.DevuelveValor("TOP 1 iddocto", "transacciodocto", "ORDER BY iddocto desc", "S").Trim()
        iclsFuncionesSDK.documentoAltonivel(sFecha.ToString("MM/dd/yyyy"), txtCodConcep.Text.Trim, DgvEntradas, "Produccion", 1, "(Ninguno)", "", 1, 0, 1, "", 0, 0, iIdOrden)
    End Sub
End Class
