' Runs SELECT queries and small lookups against either AdminPAQ data through OLE DB or SQL Server,
' chosen by OdbConnection.sTipoSistema. DevuelveDTS is the core: for AdminPAQ data on a UNC path
' it sends the query to a web service on port 9870 of the host named in the path, and otherwise it
' runs the query locally. DevuelveBand, DevuelveValor and RevBloqueo call DevuelveDTS and reduce
' its first table to a flag or a single string. operacion sends a statement to the same service,
' and all members share connection state through OdbConnection.
Imports System.Data.OleDb
Imports System.ServiceModel
Imports System.Windows.Forms
Imports COMERCIAL.ServidorPRINOVIO

Public Class CLSdevuelveDts
    ''' <summary>
    ''' Builds "SELECT campos From tabla condicion", so condicion must carry its own WHERE or ORDER
    ''' keywords. estatus matters only on the SQL Server path. When a caught service or OLE DB error
    ''' shows a message box, the returned DataSet may have no tables.
    ''' </summary>
    Public Function DevuelveDTS(ByVal campos As String, ByVal tabla As String, Optional ByVal condicion As String = "", Optional ByVal estatus As Byte = 0) As DataSet
        ' , estatus,0 = sucursal, estatus, 1 = Matriz
        Dim dbcon As OleDbConnection = Nothing
        Dim Nvodts As New DataSet

        Try
            Dim sqlcomm As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dbcon = OdbConnection.getConnection
                If dbcon.State = ConnectionState.Closed Then
                    dbcon.Open()
                End If
                ' A data source beginning with \\ means the files sit on another machine, so the
                ' query is handed to the service running there.
                If dbcon.DataSource.StartsWith("\\") Then
                    System.Net.ServicePointManager.Expect100Continue = False
                    Dim ipObtenida As String = Mid(OdbConnection.ruta, 3)
                    ipObtenida = Mid(ipObtenida, 1, ipObtenida.IndexOf("\"))
                    Dim endpoint As New EndpointAddress("http://" & ipObtenida & ":9870/Servicios/ServicioPRINOVIO")
                    Dim myBinding As New BasicHttpBinding()
                    Dim rutaDatos As String = OdbConnection.ruta
                    Dim cliente As New ServicioPRINOVIOClient(myBinding, endpoint)
                    ' Int32.MaxValue, so large result tables fit in one reply.
                    myBinding.MaxReceivedMessageSize = 2147483647

                    Dim dt As DataTable = cliente.DevuelveDTS(OdbConnection.ruta, campos, tabla, condicion).Informacion
                    Nvodts.Tables.Add(dt)
                    sqlcomm = "SELECT " & campos & " From " & tabla & " " & condicion
                    cliente.Close()
                Else
                    ' Visual FoxPro session settings are run on the same connection before the
                    ' query so that they govern it: exact string comparison, shared access, record
                    ' locking with a one-second retry, deleted records hidden, and engine
                    ' behaviour level 70.
                    Dim Nvocomm As New OleDbCommand("", dbcon)
                    Nvocomm.CommandText = "SET EXACT ON"
                    Nvocomm.ExecuteNonQuery()
                    Nvocomm.CommandText = "SET ANSI ON"
                    Nvocomm.ExecuteNonQuery()
                    Nvocomm.CommandText = "SET EXCLUSIVE OFF"
                    Nvocomm.ExecuteNonQuery()
                    Nvocomm.CommandText = "SET MULTILOCKS ON"
                    Nvocomm.ExecuteNonQuery()
                    Nvocomm.CommandText = "SET REPROCESS TO 1 SECONDS"
                    Nvocomm.ExecuteNonQuery()
                    Nvocomm.CommandText = "SET DELETE ON"
                    Nvocomm.ExecuteNonQuery()
                    Nvocomm.CommandText = "SET ENGINEBEHAVIOR 70"
                    Nvocomm.ExecuteNonQuery()
                    sqlcomm = "SELECT " & campos & " From " & tabla & " " & condicion
                    Dim Nvoadap As New OleDbDataAdapter(sqlcomm, dbcon)
                    Nvoadap.Fill(Nvodts)
                End If
            Else

                ' SQL Server path: the shared connection is replaced with the one getConnectionSQL
                ' returns, and it is opened if closed.
                OdbConnection.SQLConnection = OdbConnection.getConnectionSQL
                Dim adapter As New SqlClient.SqlDataAdapter

                If OdbConnection.SQLConnection.State() = ConnectionState.Closed Then OdbConnection.SQLConnection.Open()
                If estatus = 1 Then
                    ' With estatus 1, campos that start with WITH are used without a SELECT
                    ' prefix, so a common table expression can lead: campos "WITH t AS (...)
                    ' SELECT x" with tabla "t" gives "WITH t AS (...) SELECT x From t ...".
                    sqlcomm = If(campos.TrimStart().StartsWith("WITH", StringComparison.OrdinalIgnoreCase), "", "SELECT ") & campos & " From " & tabla & " " & condicion
                Else
                    sqlcomm = "SELECT " & campos & " From " & tabla & " " & condicion
                End If

                ' Dirty reads let the query skip waiting on other sessions' locks, at the cost of
                ' seeing uncommitted rows; the Cr separates the two statements.
                sqlcomm = "SET TRANSACTION ISOLATION LEVEL READ UNCOMMITTED;" & ControlChars.Cr & sqlcomm
                Dim drw As New SqlClient.SqlCommand(sqlcomm, OdbConnection.SQLConnection)
                ' CommandTimeout is in seconds, so 90000 is 25 hours.
                drw.CommandTimeout = 90000
                adapter.SelectCommand = drw
                ' On this path the result is a table named Tabla.
                adapter.Fill(Nvodts, "Tabla")

            End If


        Catch exc As System.ServiceModel.EndpointNotFoundException
            MessageBox.Show(exc.Message)
        Catch exc As FaultException(Of ErrorPRINOVIO)
            MessageBox.Show(exc.Detail.Mensaje)
        Catch exc As OleDbException
            MessageBox.Show(exc.Message)
        Finally
            ' Connections are closed after the call, so the next call opens them again.
            If dbcon IsNot Nothing Then dbcon.Close()
            OdbConnection.SQLConnection.Close()
        End Try

        DevuelveDTS = Nvodts

    End Function

    ''' <summary>
    ''' Sends cadena to the service's Operacion for the data path in OdbConnection.ruta, deriving
    ''' the host from ruta as DevuelveDTS does; nothing is returned to the caller.
    ''' </summary>
    Public Sub operacion(ByVal cadena As String)
        Try
            Dim Nvodts As New DataSet
            Dim ipObtenida As String = Mid(OdbConnection.ruta, 3)
            ipObtenida = Mid(ipObtenida, 1, ipObtenida.IndexOf("\"))
            Dim endpoint As New EndpointAddress("http://" & ipObtenida & ":9870/Servicios/ServicioPRINOVIO")
            Dim myBinding As New BasicHttpBinding()
            Dim rutaDatos As String = OdbConnection.ruta
            Dim cliente As New ServicioPRINOVIOClient(myBinding, endpoint)
            myBinding.MaxReceivedMessageSize = 2147483647
            cliente.Operacion(OdbConnection.ruta, cadena)
            cliente.Close()
        Catch exc As System.ServiceModel.EndpointNotFoundException
            MessageBox.Show(exc.Message)
        Catch exc As FaultException(Of ErrorPRINOVIO)
            MessageBox.Show(exc.Detail.Mensaje)

        End Try

    End Sub

    Public Function DevuelveBand(ByVal campos As String, ByVal tabla As String, ByVal condicion As String) As Byte
        Dim Resul As System.Data.DataTable
        ' estatus 1 allows campos to begin with WITH on the SQL Server path; only whether any row
        ' came back is reported.
        Resul = DevuelveDTS(campos, tabla, condicion, 1).Tables(0)
        If Resul.Rows.Count > 0 Then
            DevuelveBand = VERDADERO
        Else
            DevuelveBand = FALSO
        End If
    End Function

    Public Function DevuelveValor(ByVal campos As String, ByVal tabla As String, Optional ByVal condicion As String = "", Optional ByVal opcion As String = "S") As String
        'DevolverValor del Store Procedure que le mandemos
        Dim Resul As System.Data.DataTable
        Dim valor As String = ""
        Resul = DevuelveDTS(campos, tabla, condicion).Tables(0)
        If Resul.Rows.Count > 0 Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                valor = Trim(Resul.Rows(0).Item(0).ToString)
            Else
                If Resul.Rows(0).Item(0).ToString = "" Then
                    If opcion = "S" Then
                        valor = "NULL"
                    ElseIf opcion = "I" Then
                        valor = "0"
                    ElseIf opcion = "B" Then
                        valor = CStr(False)
                    End If
                Else
                    valor = Trim(Resul.Rows(0).Item(0).ToString)
                End If
            End If
        Else
            If opcion = "S" Then
                valor = "NULL"
            ElseIf opcion = "I" Then
                valor = "0"
            ElseIf opcion = "B" Then
                valor = CStr(False)
            ElseIf opcion = "D" Then
                valor = " / / "
            End If
        End If
        Return valor
    End Function

    ''' <summary>
    ''' DevuelveValor for a whole SELECT whose values go as parameters @p0, @p1… (ConsultaParametros):
    ''' the first column of the first row, trimmed; "NULL" (opcion "S") or "0" (opcion "I") when there
    ''' is no row, or on the SQL path when the value is empty.
    ''' </summary>
    Public Function DevuelveValorParametros(ByVal sql As String, ByVal opcion As String, ByVal ParamArray valores() As Object) As String
        Dim Resul As System.Data.DataTable = ClsFuncionesTK.ConsultaParametros(sql, valores)
        If Resul.Rows.Count > 0 AndAlso (OdbConnection.sTipoSistema = "AdminPAQ" OrElse Resul.Rows(0).Item(0).ToString <> "") Then Return Trim(Resul.Rows(0).Item(0).ToString)
        Return If(opcion = "I", "0", "NULL")
    End Function

    Public Function RevBloqueo(ByVal tabla As String, ByVal condicion As String) As Boolean
        Dim bloqueo As Boolean = FALSO
        ' LOCK() is tried on the record that condicion selects; the returned string goes through
        ' CBool, which needs text such as True or False.
        If CBool(DevuelveValor(" LOCK() as bloqueo ", tabla, condicion)) Then
            bloqueo = VERDADERO
        Else
            bloqueo = FALSO
        End If
        Return bloqueo
    End Function

    ''' <summary>
    ''' Shows the report form without waiting, then renames a ReportesPRINOVIO1 folder beside the
    ''' executable to ReportesPRINOVIO if that folder exists.
    ''' </summary>
    Public Sub activaReporte(ByVal repFrm As Form)
        repFrm.Show()

        If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\ReportesPRINOVIO1") Then
            My.Computer.FileSystem.RenameDirectory(Application.StartupPath & "\ReportesPRINOVIO1", "ReportesPRINOVIO")
        End If

    End Sub
End Class
