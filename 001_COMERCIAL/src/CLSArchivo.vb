' Reads version-tracking records from a subfolder of the data path and passes them to a version
' check that decides whether the update form must be shown. LeerArchivoActualizacion loads the
' first matching file into the 30-by-7 string table held by the instance. It then calls CLSVersion
' with that table and a flag saying whether a file was found. Depending on the answer, it shows
' FrmCng03 and hides the folder, or leaves the folder visible.
Imports System.IO
Imports ObviLio.Clases
Public Class CLSArchivo

    ''' <summary>
    ''' One row per record and seven strings per row; rows 0 to 29 allow 30 records.
    ''' </summary>
    Dim TABLASARCHIVOCONFIGURACION(0 To 29, 0 To 6) As String
    ''' <summary>
    ''' Next free row of the table; as a field it keeps its value between calls on the same
    ''' instance.
    ''' </summary>
    Dim x As Integer = 0
    Public Function LeerArchivoActualizacion(ByVal StrRutaDatos As String) As Integer
        'Busca Archivo de seguimiento de versiones
        Dim StrRutaServArchivoVersiones As String = StrRutaDatos + "\DEElroRex"
        Dim NumeroVersion As Integer = 0

        Dim dirInfo As New IO.DirectoryInfo(StrRutaServArchivoVersiones)
        If dirInfo.Exists = True Then
            ' Only the first file GetFiles returns is read.
            Dim filesCertificados() As String = System.IO.Directory.GetFiles(StrRutaServArchivoVersiones, "*.TKSPROD")
            If filesCertificados.Length > 0 Then

                ' A value of 1 tells the version check that a tracking file exists; it stays 0
                ' when none is found, and the table is then left empty.
                NumeroVersion = 1

                Dim ArchivoConfiguracion As New FileStream(filesCertificados(0), FileMode.Open, FileAccess.Read, FileShare.Read)
                Dim BinaryBasedatos As New BinaryReader(ArchivoConfiguracion)
                Try
                ' Each record is seven length-prefixed strings in BinaryWriter format; the loop
                ' stops once fewer than two bytes remain.
                While BinaryBasedatos.BaseStream.Position < BinaryBasedatos.BaseStream.Length - 1
                    TABLASARCHIVOCONFIGURACION(x, 0) = BinaryBasedatos.ReadString()
                    TABLASARCHIVOCONFIGURACION(x, 1) = BinaryBasedatos.ReadString()
                    TABLASARCHIVOCONFIGURACION(x, 2) = BinaryBasedatos.ReadString()
                    TABLASARCHIVOCONFIGURACION(x, 3) = BinaryBasedatos.ReadString()
                    TABLASARCHIVOCONFIGURACION(x, 4) = BinaryBasedatos.ReadString()
                    TABLASARCHIVOCONFIGURACION(x, 5) = BinaryBasedatos.ReadString()
                    TABLASARCHIVOCONFIGURACION(x, 6) = BinaryBasedatos.ReadString() 'Ultima Vs OLD
                    x = x + 1
                End While
                Finally
                'CERRAMOS EL ARCHIVO Y YA SACAMOS DE LA MEMORIA TODAS LAS VARIABLES PARA PODER OCUPAR ESTO DE NUEVO
                BinaryBasedatos.Close()
                End Try
            End If
        End If
        ' When the check returns 2, the form runs modally on the data path and the folder is
        ' hidden afterwards; any other result sets the folder to Normal.
        If CLSVersion.VERIFICAARCHIVOVERSIONTEKNOPROD(My.Resources.DBInsert, StrRutaDatos, TABLASARCHIVOCONFIGURACION, NumeroVersion) = 2 Then
            Dim frmActualiza As New ObviLio.FrmCng03
            frmActualiza.Ruta = StrRutaDatos
            frmActualiza.ShowDialog()
            dirInfo.Attributes = FileAttributes.Hidden
        Else
            dirInfo.Attributes = FileAttributes.Normal
        End If
        ' BAND is read through the form's class, so the result is whatever that shared value last
        ' held, even when the form was not shown in this call.
        Return ObviLio.FrmCng03.BAND

    End Function

End Class
