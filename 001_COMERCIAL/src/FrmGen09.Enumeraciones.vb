Partial Public Class FrmGen09
    Inherits System.Windows.Forms.Form

    'mensaje de espera (tipoMsn 3 = cargando)
    Private Const cPEspera As Short = 3
    'valor de una configuracion activa
    Private Const cCorrecto As String = "1"
    'archivo de configuracion junto al programa
    Private ReadOnly XmlConf As String = IO.Path.Combine(Application.StartupPath, "Configuracion.xml")
    Private ReadOnly ICLSGenericas As New CLSGenericas

    Private Class Enumeraciones
        Enum OPC_BOOLEANO
            FALSO = 0
            VERDADERO = 1
            PIVOTE = 2
            NO_DEFINIDO = 3
        End Enum
        Enum OPC_CHECKED
            NO_MARCADO = 0
            MARCADO = 1
        End Enum
        Enum CLASIFICACION_MSJ
            INFORMACION = 0
            WRN = 1
            ERR = 2
            NORMAL = 3
        End Enum
        Enum VALORES_INT
            INT_CERO = 0
        End Enum
        Enum AUX_REPORTES
            PROGRAMACION_PRODUCCION = 0
            CONSUMO_MP = 1
        End Enum
        Enum ASCII
            DOS_PUNTOS = 58
        End Enum
    End Class

    'lee un valor con nombre del archivo de configuracion XML; "" si no existe
    Private Class CLSGenericas
        Public Function Configuracion(ByVal archivo As String, ByVal nombre As String) As String
            If Not IO.File.Exists(archivo) Then Return ""
            Dim doc As New Xml.XmlDocument
            doc.Load(archivo)
            Dim nodo As Xml.XmlNode = doc.SelectSingleNode("//" & nombre)
            If nodo Is Nothing Then Return ""
            Return nodo.InnerText.Trim
        End Function
    End Class

    'el valor inicial viene cifrado: aqui no hay con que descifrarlo
    Private Class CryptoAES
        Public Shared Function DecryptStringOPRA(ByVal llave As Integer, ByVal cifrado As String) As String
            Throw New NotSupportedException("El valor cifrado no se puede descifrar en esta instalación.")
        End Function
    End Class
End Class
