''' <summary>
''' Named literals and flags the shared classes use (the module that declared them is not in the
''' sources). Values follow from the code around each use.
''' </summary>
Public Module Constantes
    ' Flags
    Public Const VERDADERO As Byte = 1
    Public Const FALSO As Byte = 0
    Public Const cBoolTrue As Boolean = True
    Public Const cBoolFalse As Boolean = False

    ' Decimal places for costs in FormatNumber
    Public Const cintDLC As Integer = 2

    ' CLSConfiguraControl.BuscaF3: pop-up position codes (pos) and DataTable hand-over (cargaMiDT)
    Public Const cFND_grdEncima As Byte = 0
    Public Const cFND_grdCentro As Byte = 9
    Public Const cFND_grdMas As Byte = 45
    Public Const cFND_muestraMiDT As Byte = 2
    Public Const cFND_cargaMiDT As Byte = 0
    Public Const cFND_noCargaMiDT As Byte = 1
    ' CLSConfiguraControl.BuscaF3: pop-up sizes in pixels (FrmGen002_Busquedas is 684 x 649)
    Public Const anchoActual As Integer = 684
    Public Const altoBusqueda0 As Integer = 649
    Public Const cFND_DefaultWidthPnlHijo As Integer = 684
    Public Const cFND_DefaultHeightPnlHijo As Integer = 649
    Public Const cFND_DefaultHeightPnlHijocentro As Integer = 649
    Public Const cFND_DefaultHeightPnlHijocma As Integer = 0
    Public Const cFND_DefaultHeightPnlHijomas As Integer = 649

    ' CLSConfiguraControl.InicializaForm
    Public Const cFrm_form001FrmBorderStyle As FormBorderStyle = FormBorderStyle.FixedSingle
    Public Const cFrm_form001maximizebox As Boolean = False
    Public Const cFrm_form001minimizebox As Boolean = True
    Public Const cFrm_form002Entero As Integer = 2
    Public Const cFRm_form002EnteroDos As Integer = 2
    Public Const cFrm_form003BooleanTrue As Boolean = True

    ' CLSConfiguraControl menu permissions (Permisos, recursiveHijo, obtenerOpciones, configuraMenu, buscaOpcion, buscaCheck)
    Public Const cFND_ObtenerDato001Entero As Integer = 1
    Public Const cFND_ObtenerDato002Entero As Integer = 0
    Public Const cFND_ObtenerDato003EnteroTrue As Boolean = True
    Public Const cFND_ObtenerDato004Entero As Integer = 1
    Public Const cFND_ObtenerDato005Entero As Integer = 0
    Public Const cFND_ObtenerDato006EnteroTrue As Boolean = True
    Public Const cFND_EstablecerPermisosCero As Integer = 0
    Public Const cFND_ArchivoTexto As Integer = 0
    Public Const cFND_ObtenerOpciones001Entero As Integer = 0
    Public Const cFND_ObtenerOpciones002EnteroTrue As Integer = 1
    Public Const cFND_ObtenerOpciones003Entero As Integer = 1
    Public Const cFND_ObtenerOpciones004Entero As Integer = 1
    Public Const cCnf_001CommandTimeout As Byte = 1
    Public Const nCnf_001Tabla As Integer = 0
    Public Const cCnf_VectorInicio As Integer = 0
    Public Const cCnf_VectorCantidadOpciones As Integer = 1
    Public Const cCnf_EncabeDT As Integer = 0
    Public Const cCnf_CantMenuezDeU As Integer = 1
    Public Const cCnf_vecesParaRecurrensia As Integer = 0
    Public Const cCnf_ConstanteHijo1 As Integer = 1
    Public Const cCnf_sinSegundoJReur As Integer = 0
    Public Const cCnf_BuscaOpcionesi As Integer = 1
    Public Const cCnf_BColor001Exito As Integer = 1
    Public Const cCnf_BColor002FSinAcceso As Integer = 0
    Public Const cCnf_BColor003Hijos2 As Integer = 1
    Public Const cCnf_BColor004set As Integer = 0
End Module

''' <summary>ident/ctipodoc keys of the concept links read from tblconceptostk.</summary>
Public Module PuestoAworkLinks
    Public Const Lote_Lik As Integer = 2
    Public Const Nota_N_Link As Integer = 5001
    Public Const FactVenta_F_Link As Integer = 3
    Public Const Devol_venta_Link As Integer = 1000
End Module
