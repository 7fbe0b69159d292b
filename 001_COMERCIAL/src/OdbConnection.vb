''' <summary>
''' Holds the program's shared connection state, the selected system type and global settings that
''' the forms read and write. CreaConnection builds either one OleDb connection to a FoxPro data
''' path ("AdminPAQ") or two SQL Server connections from the same connection string. The results are
''' kept in module fields that the read-only properties hand out unchanged, so every caller shares
''' the same connection objects. sInstancia, sUsuario and sPassword have to be filled before
''' CreaConnection is called on the SQL path. The module also declares Win32 INI-file readers, small
''' enums for the forms, shared lists and the clsCapas lot-layer record.
''' </summary>
Module OdbConnection
    ''' <summary>Deja en la salida de depuración el sistema y la empresa con que trabajará el SDK.</summary>
    Public Sub MostrarSDK()
        ' Debug.WriteLine is compiled only into debug builds. Before CreaConnection runs,
        ' sTipoSistema and ruta are Nothing and concatenate as empty text.
        Debug.WriteLine("SDK " & sTipoSistema & ": " & ruta)
    End Sub
    ' Clases de mensaje, resultado de validación y códigos de consulta y de búsqueda F3 que usan las formas.
    Public Enum TIPOMSG As Short
        Info = 0
        Correcto = 0
    End Enum
    Public Enum ERRORES As Integer
        CORRECTO = 0
        ENTEROMENOR = 1
    End Enum
    Public Enum CONSULTAS As Byte
        PRODUCT = 0
    End Enum
    Public Enum CONTROLESTIPOS As Byte
        TEXTBOX = 0
    End Enum
    Public Enum CONTROLESDATOS As Byte
        [STRING] = 2
    End Enum

    ''' <summary>
    ''' The ANSI entry points copy into lpReturnedString, so the caller passes a string already
    ''' sized to nSize characters. The return value is the count of characters copied. Section
    ''' entries come back as key=value pairs separated by null characters.
    ''' </summary>
    Public Declare Function GetPrivateProfileSection Lib "kernel32" Alias "GetPrivateProfileSectionA" (ByVal lpAppName As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileSectionNames Lib "kernel32" Alias "GetPrivateProfileSectionNamesA" (ByVal lpszReturnBuffer As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' This overload takes the key as an Integer, so 0 can be passed as a null pointer. Windows
    ''' then returns all key names of the section, separated by null characters, instead of a single
    ''' value.
    ''' </summary>
    Public Declare Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As Integer, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' Called with -1 for both min and max, Windows trims the process working set.
    ''' </summary>
    Public Declare Auto Function SetProcessWorkingSetSize Lib "kernel32.dll" (
       ByVal procHandle As IntPtr,
       ByVal min As Integer,
       ByVal max As Integer) As Boolean

    Public GCampo1 As String
    Public GCampo2 As String
    Public GCampo3 As String
    Public Gtabla As String
    Public GCondicion As String
    Public tipoMovimiento As String
    Public ruta As String
    Public iDecimalesUnidades As Integer
    Public iDecimalesPrecioVenta As Integer
    Public iDecimalesCostos As Integer
    Public iDecimalesDoctos As Integer
    ''' <summary>Modo (estatus) de DevuelveDTS de las consultas largas de FrmCmp02.</summary>
    Public Const iDBctimeout As Byte = 0
    Public iDecimalesTipoCambio As Integer
    Public sTipo As String
    Public sTransac As String = Nothing
    Public iIdMov As Integer
    ''' <summary>
    ''' Only the exact text "AdminPAQ" selects the FoxPro path (OleDb); every other type selects
    ''' SQL Server. While this is still Nothing it compares as an empty string, so it takes the SQL
    ''' Server path.
    ''' </summary>
    Public sTipoSistema As String = Nothing
    ''' <summary>
    ''' These lists are created once when the module initializes and are never replaced here. Their
    ''' contents persist across forms until some caller clears them.
    ''' </summary>
    Public sCodProv As New List(Of String)
    Public lDatosComp As New List(Of ClsCompMRP)
    Public sProveedor As String = Nothing
    Public sInstancia As String = Nothing
    Public sUsuario As String = Nothing
    Public sPassword As String = Nothing
    Public iIdEmpresa As Integer
    Public sBaseDatos As String
    Public sPeriodo As String
    Public StrRutaDatos2 As String = Nothing
    ''' <summary>
    ''' Assigning Nothing to a Byte gives 0, so this flag and the other Byte flags below start at 0.
    ''' </summary>
    Public bIniciaSDK As Byte = Nothing
    Public rutaSDkPRO As String = "C:\Program Files (x86)\Velrilor\ComercialSP\DB.INI"
    Public sVersion As String = "Versión 6.0.4"
    Public sFecha As String = "12.04.2024"
    Public sFolio As String = "0"
    Public bErrorRep As Byte = Nothing
    Public bDevolucion As Byte = Nothing
    Public lstCapas As New List(Of clsCapas)
    Public lstCaracteristicas As New List(Of String)
    Public sTextoF3 As String = Nothing
    Public bFrmEmpresa As Byte = Nothing
    Public buscaF3 As Byte = 0
    'esta funcion creara una instancia que se almacenaera en una propiedad
    Public ODBConnection As OleDb.OleDbConnection
    ''' <summary>
    ''' Both SQL connections start as empty, unopened objects, so getConnectionSQL and
    ''' getConnectionSQL2 never return Nothing, even before CreaConnection. CreaConnection replaces
    ''' them with configured ones.
    ''' </summary>
    Public SQLConnection As New SqlClient.SqlConnection
    Public SQLConnection2 As New SqlClient.SqlConnection

    ''' <summary>
    ''' Builds the connections but does not open them. For "AdminPAQ", RUTADATOS is the FoxPro data
    ''' source path. On the other types RUTADATOS is the catalog name, and sInstancia, sUsuario and
    ''' sPassword must be set beforehand. Two separate SQL connections use the same string, so one
    ''' can be in use while the other runs another command. ODBConnection is always returned
    ''' (Nothing on the SQL path).
    ''' </summary>
    Public Function CreaConnection(RUTADATOS As String, ByRef sTipoSystem As String)

        If sTipoSystem = "AdminPAQ" Then
            ' Visual FoxPro OLE DB provider. RUTADATOS goes into Data Source unchanged, so it must
            ' be the path the provider expects.
            ODBConnection = New OleDb.OleDbConnection("Provider=VFPOLEDB.1;Data Source=" & RUTADATOS & ";mode=share deny Read;BackGroudFetch=Yes")
        Else
            ' If(x, "") turns a Nothing field into an empty string, because
            ' SqlConnectionStringBuilder rejects null values. No integrated-security key is set,
            ' so the connection logs in with sUsuario and sPassword.
            Dim csb As New SqlClient.SqlConnectionStringBuilder With {.DataSource = If(sInstancia, ""), .InitialCatalog = If(RUTADATOS, ""), .UserID = If(sUsuario, ""), .Password = If(sPassword, "")}
            ' Each call replaces both shared connections. Code that kept a reference to an earlier
            ' connection keeps using the old object.
            SQLConnection = New SqlClient.SqlConnection(csb.ConnectionString)
            SQLConnection2 = New SqlClient.SqlConnection(csb.ConnectionString)
        End If
        ' Stored for MostrarSDK. On the SQL path it holds the catalog name, not a file path.
        ruta = RUTADATOS
        ' On the SQL path this returns whatever an earlier "AdminPAQ" call left in ODBConnection,
        ' or Nothing if there was none. The function declares no return type, so callers receive
        ' an Object.
        Return ODBConnection
    End Function

    Public ReadOnly Property getConnection() As OleDb.OleDbConnection
        Get
            Return ODBConnection
        End Get
    End Property

    Public ReadOnly Property getConnectionSQL() As SqlClient.SqlConnection
        Get
            Return SQLConnection
        End Get

    End Property

    Public ReadOnly Property getConnectionSQL2() As SqlClient.SqlConnection
        Get
            Return SQLConnection2
        End Get

    End Property

    ''' <summary>
    ''' Returns the shared list itself, not a copy. Adding to or clearing the result changes
    ''' lDatosComp for every user.
    ''' </summary>
    Public ReadOnly Property _lDatosComp() As List(Of ClsCompMRP)
        Get
            Return lDatosComp
        End Get

    End Property

    ''' <summary>
    ''' One inventory layer (lot, dates, customs entry, units, cost, document folio and item
    ''' number). Instances are gathered in lstCapas.
    ''' </summary>
    Public Class clsCapas
        Private s_NumeroLote As String
        Private s_FechaCaducidad As String
        Private s_FechaFabricacion As String
        Private s_Pedimento As String
        Private s_Aduana As String
        Private s_FechaPedimento As String
        Private s_CodigoP As String
        Private s_CodigoA As String
        Private d_TipoCambio As Double
        Private d_Unidades As Double
        Private i_IdCapas As Integer
        Private s_OrdProd As String
        Private s_CostoCapa As Double
        Private s_FolioDoc As String
        ''' <summary>
        ''' Starts at 1, so a new layer refers to the first item of the document unless iPartida is
        ''' set.
        ''' </summary>
        Private i_Partida As Integer = 1
        Private s_Serie As String

        Public Property sNumeroLote As String
            Get
                Return s_NumeroLote
            End Get
            Set(ByVal value As String)
                s_NumeroLote = value
            End Set
        End Property
        Public Property sFechaCaducidad As String
            Get
                Return s_FechaCaducidad
            End Get
            Set(ByVal value As String)
                s_FechaCaducidad = value
            End Set
        End Property
        Public Property sFechaFabricacion As String
            Get
                Return s_FechaFabricacion
            End Get
            Set(ByVal value As String)
                s_FechaFabricacion = value
            End Set
        End Property
        Public Property sPedimento As String
            Get
                Return s_Pedimento
            End Get
            Set(ByVal value As String)
                s_Pedimento = value
            End Set
        End Property
        Public Property sAduana As String
            Get
                Return s_Aduana
            End Get
            Set(ByVal value As String)
                s_Aduana = value
            End Set
        End Property
        Public Property sFechaPedimento As String
            Get
                Return s_FechaPedimento
            End Get
            Set(ByVal value As String)
                s_FechaPedimento = value
            End Set
        End Property
        ''' <summary>
        ''' sCodigoP and sCodigoA declare no type, so they are Object properties. Any value is
        ''' accepted and stored into the String field through late-bound conversion.
        ''' </summary>
        Public Property sCodigoP
            Get
                Return s_CodigoP
            End Get
            Set(ByVal value)
                s_CodigoP = value
            End Set
        End Property
        Public Property sCodigoA
            Get
                Return s_CodigoA
            End Get
            Set(ByVal value)
                s_CodigoA = value
            End Set
        End Property
        Public Property dTipoCambio As Double
            Get
                Return d_TipoCambio
            End Get
            Set(ByVal value As Double)
                d_TipoCambio = value
            End Set
        End Property
        Public Property dUnidades As Double
            Get
                Return d_Unidades
            End Get
            Set(ByVal value As Double)
                d_Unidades = value
            End Set
        End Property
        Public Property iIdCapas As Integer
            Get
                Return i_IdCapas
            End Get
            Set(ByVal value As Integer)
                i_IdCapas = value
            End Set
        End Property
        Public Property sOrdProd As String
            Get
                Return s_OrdProd
            End Get
            Set(ByVal value As String)
                s_OrdProd = value
            End Set
        End Property
        ''' <summary>
        ''' The property is String while the field is Double. Setting it converts the text to a
        ''' number, and non-numeric text throws InvalidCastException. Reading it formats the Double
        ''' with the current culture's decimal separator.
        ''' </summary>
        Public Property sCostoCapa As String
            Get
                Return s_CostoCapa
            End Get
            Set(ByVal value As String)
                s_CostoCapa = value
            End Set
        End Property
        Public Property sFolioDoc As String
            Get
                Return s_FolioDoc
            End Get
            Set(ByVal value As String)
                s_FolioDoc = value
            End Set
        End Property
        Public Property iPartida As Integer
            Get
                Return i_Partida
            End Get
            Set(ByVal value As Integer)
                i_Partida = value
            End Set
        End Property
        Public Property sSerie As String
            Get
                Return s_Serie
            End Get
            Set(ByVal value As String)
                s_Serie = value
            End Set
        End Property
    End Class
End Module
