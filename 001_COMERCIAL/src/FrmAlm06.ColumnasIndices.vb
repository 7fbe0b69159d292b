' Nombres que el código usa y ningún otro archivo declara.
Partial Public Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Friend WithEvents chb01 As CheckBox
    ' dgvMateriaPrima: columnas 8 y 9 (tsbAceptaMult escribe la suma de capas en la 9).
    Friend WithEvents Coduno As DataGridViewTextBoxColumn
    Friend WithEvents cFisico As DataGridViewTextBoxColumn

    ' Índices de dgvMateriaPrima (código 0, almacén 2, existencia 3, cantidad 4, físico 9).
    Private Const colCodMP As Integer = 0
    Private Const colNumeroMP As Integer = 0
    Private Const colCodAlmacen As Integer = 2
    Private Const colCodAlmacenMP As Integer = 2
    Private Const colCantidadExistente As Integer = 3
    Private Const colCantidad As Integer = 4
    Private Const colFisico As Integer = 9

    ' Otros nombres de las mismas columnas.
    Private ReadOnly Property Cantidad As DataGridViewColumn
        Get
            Return cExisten
        End Get
    End Property
    Private ReadOnly Property nombreAlm As DataGridViewColumn
        Get
            Return cAlmacen
        End Get
    End Property
    Private ReadOnly Property idCapa As DataGridViewColumn
        Get
            Return cIdCapa
        End Get
    End Property

    ' dgvDistribucion: orden 0, código 1, materia prima 2, explosión/consumo 3, distribución 4,
    ' almacén 5, ident 6, idprodu01 7 (en el orden de tsbAceptarMovEnl); DgvEntradas lee sus índices
    ' y la cantidad que sale es la distribución.
    Private ReadOnly Property corden As DataGridViewColumn
        Get
            Return cFolio
        End Get
    End Property
    Private ReadOnly Property cpadre As DataGridViewColumn
        Get
            Return cFolio
        End Get
    End Property
    Private ReadOnly Property cdocume01 As DataGridViewColumn
        Get
            Return cFolio
        End Get
    End Property
    Private ReadOnly Property cCodigop01 As DataGridViewColumn
        Get
            Return DataGridViewTextBoxColumn5
        End Get
    End Property
    Private ReadOnly Property cDesprod01 As DataGridViewColumn
        Get
            Return DataGridViewTextBoxColumn8
        End Get
    End Property
    Private ReadOnly Property UsadoPM As DataGridViewColumn
        Get
            Return cAlmacfen
        End Get
    End Property
    Private ReadOnly Property cidmovim As DataGridViewColumn
        Get
            Return cIdMovi
        End Get
    End Property
    Private ReadOnly Property cIdProdu01 As DataGridViewColumn
        Get
            Return idDocumento
        End Get
    End Property

    ' DgvEntradas (columnas de FrmAlm05.DgvSalidas): almacén, unidades, lote, ident de planea_produccion.
    Private ReadOnly Property cCveAlmac As DataGridViewColumn
        Get
            Return almacen
        End Get
    End Property
    Private ReadOnly Property ccodigoa01 As DataGridViewColumn
        Get
            Return almacen
        End Get
    End Property
    Private ReadOnly Property cidaalmacen As DataGridViewColumn
        Get
            Return almacen
        End Get
    End Property
    Private ReadOnly Property cUnidades As DataGridViewColumn
        Get
            Return cant
        End Get
    End Property
    Private ReadOnly Property cantiPla As DataGridViewColumn
        Get
            Return cant
        End Get
    End Property
    Private ReadOnly Property ccodigog01 As DataGridViewColumn
        Get
            Return cReserv2
        End Get
    End Property
    Private ReadOnly Property Cnumlote As DataGridViewColumn
        Get
            Return cReserv2
        End Get
    End Property
    Private ReadOnly Property cIdRow As DataGridViewColumn
        Get
            Return Column23
        End Get
    End Property

    ' Aviso de trabajo mientras llenarListaCapas reparte las capas.
    Private Sub cargando()
        Cursor = Cursors.WaitCursor
    End Sub
End Class
