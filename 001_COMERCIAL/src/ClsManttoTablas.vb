' Sends SQL text to one of three back ends and records tracking, rescheduling and audit rows
' through that single path. operacion picks the target. If OdbConnection.sTipoSistema is
' "AdminPAQ" and the registry path starts with "\\", the text goes to a remote WCF service.
' Otherwise AdminPAQ runs it over a local OleDb connection, and any other system runs it on SQL
' Server. bitacora, mtoSeguimientoLog and mtoLog_Reprograma only build INSERT or UPDATE strings
' and hand them to operacion. Their literals differ by system: AdminPAQ gets {^yyyy/MM/dd
' HH:mm:ss} dates and .T./.F. flags, while SQL Server gets 'yyyyMMdd HH:mm:ss' strings and 1/0.
Imports COMERCIAL.ServidorPRINOVIO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.ServiceModel

Public Class ClsManttoTablas
    ''' <summary>
    ''' None of the methods in this class read or write these public fields.
    ''' </summary>
    Public clave As String
    Public nombre As String
    Public consumoKw As Double
    Public precioKw As Double
    Public linea As Integer
    Public id_molde, n_cav As Integer
    Public cve_molde, nombreM, codigo_m As String
    'Para pasillos
    Public estado, proceso, observ, propiedad As String
    'Para moldes
    Public Gclave As Integer
    Public Gturno As Integer
    Public Gdias As Double
    Public Gproceso As String
    Public Gmaquinas As String
    'Para estructura de moldes
    Public estpadre As String
    Public estcodigo As String
    Public estproducto As String
    Public estidprodu01 As String
    Public estid_molde As String
    Public estnombre As String
    Public estlineas As String
    Public estrh As String
    Public estcomp_mt As String
    Public estunidad As Double
    Public estcantidad As Double
    Public estproceso As String
    Public estn_optimo As String
    Public estpeso_u As String
    Public estpeso_c As String
    Public estrango As String

    Public RetirarMP As String


    ''' <summary>
    ''' Runs one statement and returns nothing. EndpointNotFoundException and FaultException(Of
    ''' ErrorPRINOVIO) are shown in a message box and swallowed, so the caller cannot tell that the
    ''' call failed. Any other exception propagates, and the Finally block still runs first.
    ''' </summary>
    Sub operacion(ByVal cadena As String)
        Dim conn As OleDbConnection = Nothing
        Dim connSQL As SqlConnection = New SqlConnection
        Dim bandera As String = ""
        Dim objData As New RegistroAdminPaq
        Dim dts As New DataSet
        Try
            If (OdbConnection.sTipoSistema = "AdminPAQ") Then
                ' A leading "\\" in the registry value means the data is reached through a network
                ' share, so the statement goes to the service on that host instead of opening the
                ' files directly.
                bandera = (New Librerias.RegistrySL).LeerRegistro(1, "AdminPAQ").Substring(0, 2)
                If bandera = "\\" Then

                    Dim host = OdbConnection.ruta
                    'Quitamos los dobles slashes de la ruta
                    host = Mid(host, 3)
                    'Obtenemos el nombre el host 
                    host = Mid(host, 1, host.IndexOf("\"))
                    Dim endpoint = New EndpointAddress("http://" & host & ":9870/Servicios/ServicioPRINOVIO")

                    Dim Binding = New BasicHttpBinding
                    Dim oper_ruta As String = OdbConnection.ruta
                    'Instanciamos el servicio
                    Dim Servicetks = New ServicioPRINOVIOClient(Binding, endpoint)
                    Binding.MaxReceivedMessageSize = 2147483642

                    Try
                        ' The service receives the same ruta and runs the text on its side. On
                        ' success the client is closed. On failure it is aborted, because a
                        ' faulted WCF channel cannot be closed gracefully, and the exception is
                        ' rethrown so the outer Catch blocks still see endpoint and fault errors.
                        Servicetks.Operacion(OdbConnection.ruta, cadena)
                        Servicetks.Close()
                    Catch
                        Servicetks.Abort()
                        Throw
                    End Try
                Else
                    ' Local AdminPAQ case: the statement runs over OleDb against the path
                    ' configured in OdbConnection.
                    conn = OdbConnection.getConnection
                    conn.Open()
                    Dim command As OleDbCommand
                    command = New OleDbCommand(cadena, conn)
                    command.ExecuteNonQuery()
                End If

            Else
                ' Any system other than AdminPAQ uses the SQL Server connection.
                connSQL = OdbConnection.getConnectionSQL
                connSQL.Open()
                Dim commandSql As SqlCommand
                commandSql = New SqlCommand(cadena, connSQL)
                commandSql.ExecuteNonQuery()
            End If
        Catch ex As EndpointNotFoundException
            MessageBox.Show(ex.Message)
        Catch errores As FaultException(Of ErrorPRINOVIO)
            MessageBox.Show(errores.Detail.Mensaje)
        Finally
            ' conn is assigned only in the local OleDb branch, hence the null check. connSQL is
            ' created at its declaration, so it always exists to be closed.
            If conn IsNot Nothing Then conn.Close()
            connSQL.Close()

        End Try
    End Sub
    ''' <summary>
    ''' Writes one audit row to tblbitacora. Example: at 14:30 the "hh:mm" format yields "02:30" and
    ''' the hour test adds " PM", giving "02:30 PM". The user id from FrmPrincipal.Susuario is
    ''' concatenated without quotes.
    ''' </summary>
    Sub bitacora(ByVal folio As Integer, ByVal operacionArg As String, ByVal modulo As String)
        Dim diaActual As Date = Now.Date
        Dim horaActual As String = DateTime.Now.ToString("hh:mm") & IIf(Now.Hour >= 12, " PM", " AM")
        Dim cadena As String = "insert into tblbitacora(folio,operacion,modulo,fecha,hora,iduser)VALUES(" & folio & ",'" & EscapaTexto(operacionArg) & "','" & EscapaTexto(modulo) & "','" & diaActual.ToString("yyyy-MM-dd") & "','" & horaActual & "'," & FrmPrincipal.Susuario & ")"
        Me.operacion(cadena)
    End Sub

    ''' <summary>
    ''' Each call appends one row to SEGUIMIENTOLOG. A SEGUIMIENTO row is also inserted when
    ''' DevuelveBand returns more than zero. BandInsert 1 then updates estado, depto, fecha and
    ''' observacio; 2 also updates etiquetas and agrupa_lot; any other value updates nothing.
    ''' EtiquetasR and agrupa_LotR are ByVal, so the flag conversions below stay local. Any
    ''' exception ends up in a message box.
    ''' </summary>
    Public Sub mtoSeguimientoLog(ByRef folioR As Double, ByRef EstadoR As Integer, ByRef BandInsert As Byte, Optional ByVal observacioR As Int16 = 0, Optional ByVal deptoR As String = "", Optional ByVal EtiquetasR As String = ".F.", Optional ByVal agrupa_LotR As String = ".F.", Optional ByVal sTipoDoc As String = "", Optional ByVal sSerieDoc As String = "", Optional ByVal iPartida As Integer = 0)
        Dim oTempo As CLSLlenaControl
        'Obtenemos la fecha/hora actual del servidor
        Dim clsDevuelve As New CLSdevuelveDts
        Dim FechaServer As DateTime

        Dim sDepartamento As String

        Dim BandExi As Byte
        Try
            ' Cfolio, tipodoc, serie and partida together identify a row; the UPDATE statements
            ' below use the same four columns in their WHERE clause.
            BandExi = clsDevuelve.DevuelveBand("Cfolio", "seguimiento", " where cfolio=" & folioR & " and tipodoc='" & sTipoDoc & "' and serie='" & sSerieDoc & "' and partida=" & iPartida)

            oTempo = New CLSLlenaControl

            FechaServer = oTempo.FechaServer()
            ' When no department is passed, it is looked up in tblconceptostk by the state id,
            ' restricted to ctipodoc 10.
            If deptoR = "" Then
                sDepartamento = Trim(clsDevuelve.DevuelveValor("Depto", "tblconceptostk", " where ident=" & EstadoR & " and ctipodoc=10", "S"))
            Else
                sDepartamento = deptoR
            End If

            If BandExi > 0 Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' explo is set to 1 only in the SEGUIMIENTO insert; the log row has no such
                    ' column. The flags go in unquoted as .T./.F. literals.
                    operacion("INSERT INTO SEGUIMIENTO (CFOLIO, ESTADO, DEPTO, ETIQUETAS, AGRUPA_LOT, OBSERVACIO, FECHA,tipodoc,serie,partida,explo) VALUES (" & folioR & "," & EstadoR & ",'" & sDepartamento & "'," & EtiquetasR & "," & agrupa_LotR & "," & observacioR & "," & "{^" & FechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}" & ",'" & sTipoDoc & "','" & sSerieDoc & "'," & iPartida & ",1)")
                    'Aqui inserto en la tabla seguimientolog, donde expianto todos los movimientos del documento
                    operacion("INSERT INTO SEGUIMIENTOLOG (CFOLIO, ESTADO, DEPTO, ETIQUETAS, AGRUPA_LOT, OBSERVACIO, FECHA,tipodoc,serie,partida) VALUES (" & folioR & "," & EstadoR & ",'" & sDepartamento & "'," & EtiquetasR & "," & agrupa_LotR & "," & observacioR & "," & "{^" & FechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}" & ",'" & sTipoDoc & "','" & sSerieDoc & "'," & iPartida & ")")
                Else
                    'Aqui checo primero si es .t hago el cambio 
                    If EtiquetasR = ".T." Then
                        EtiquetasR = "1"
                    Else
                        EtiquetasR = "0"
                    End If
                    If agrupa_LotR = ".T." Then
                        agrupa_LotR = "1"
                    Else
                        agrupa_LotR = "0"
                    End If

                    operacion("INSERT INTO SEGUIMIENTO (CFOLIO, ESTADO, DEPTO, ETIQUETAS, AGRUPA_LOT, OBSERVACIO, FECHA,tipodoc,serie,partida,explo) VALUES (" & folioR & "," & EstadoR & ",'" & sDepartamento & "'," & EtiquetasR & "," & agrupa_LotR & "," & observacioR & "," & "'" & FechaServer.ToString("yyyyMMdd HH:mm:ss") & "'" & ",'" & sTipoDoc & "','" & sSerieDoc & "'," & iPartida & ",1)")
                    'Inserto en la tabla SeguimientoLog
                    operacion("INSERT INTO SEGUIMIENTOLOG (CFOLIO, ESTADO, DEPTO, ETIQUETAS, AGRUPA_LOT, OBSERVACIO, FECHA,tipodoc,serie,partida) VALUES (" & folioR & "," & EstadoR & ",'" & sDepartamento & "'," & EtiquetasR & "," & agrupa_LotR & "," & observacioR & "," & "'" & FechaServer.ToString("yyyyMMdd HH:mm:ss") & "'" & ",'" & sTipoDoc & "','" & sSerieDoc & "'," & iPartida & ")")
                End If
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Same log row as above, written without the matching SEGUIMIENTO insert.
                    operacion("INSERT INTO SEGUIMIENTOLOG (CFOLIO, ESTADO, DEPTO, ETIQUETAS, AGRUPA_LOT, OBSERVACIO, FECHA,tipodoc,serie,partida) VALUES (" & folioR & "," & EstadoR & ",'" & sDepartamento & "'," & EtiquetasR & "," & agrupa_LotR & "," & observacioR & "," & "{^" & FechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}" & ",'" & sTipoDoc & "','" & sSerieDoc & "'," & iPartida & ")")
                Else
                    If EtiquetasR = ".T." Then
                        EtiquetasR = "1"
                    Else
                        EtiquetasR = "0"
                    End If
                    If agrupa_LotR = ".T." Then
                        agrupa_LotR = "1"
                    Else
                        agrupa_LotR = "0"
                    End If
                    operacion("INSERT INTO SEGUIMIENTOLOG (CFOLIO, ESTADO, DEPTO, ETIQUETAS, AGRUPA_LOT, OBSERVACIO, FECHA,tipodoc,serie,partida) VALUES (" & folioR & "," & EstadoR & ",'" & sDepartamento & "'," & EtiquetasR & "," & agrupa_LotR & "," & observacioR & "," & "'" & FechaServer.ToString("yyyyMMdd HH:mm:ss") & "'" & ",'" & sTipoDoc & "','" & sSerieDoc & "'," & iPartida & ")")
                End If
            End If

            ' This runs after the insert block, so on SQL Server the flags may already hold
            ' "1"/"0". This UPDATE does not write them, so the reconversion here has no effect on
            ' the result.
            If BandInsert = 1 Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    operacion("UPDATE SEGUIMIENTO SET ESTADO=" & EstadoR & ", DEPTO='" & sDepartamento & "', FECHA=" & "{^" & FechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}" & ", OBSERVACIO=" & observacioR & " WHERE CFOLIO=" & folioR & " and tipodoc='" & sTipoDoc & "' and serie='" & sSerieDoc & "' and partida=" & iPartida)
                Else
                    If EtiquetasR = ".T." Then
                        EtiquetasR = "1"
                    Else
                        EtiquetasR = "0"
                    End If
                    If agrupa_LotR = ".T." Then
                        agrupa_LotR = "1"
                    Else
                        agrupa_LotR = "0"
                    End If

                    operacion("UPDATE SEGUIMIENTO SET ESTADO=" & EstadoR & ", DEPTO='" & sDepartamento & "', FECHA='" & FechaServer.ToString("yyyyMMdd HH:mm:ss") & "'" & ", OBSERVACIO=" & observacioR & " WHERE CFOLIO=" & folioR & " and tipodoc='" & sTipoDoc & "' and serie='" & sSerieDoc & "' and partida=" & iPartida)
                End If
            End If

            ' Unlike the BandInsert 1 update, this one also overwrites ETIQUETAS and AGRUPA_LOT.
            If BandInsert = 2 Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    operacion("UPDATE SEGUIMIENTO SET ESTADO=" & EstadoR & ", DEPTO='" & sDepartamento & "', FECHA=" & "{^" & FechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}" & ", OBSERVACIO=" & observacioR & ", ETIQUETAS=" & EtiquetasR & ", AGRUPA_LOT=" & agrupa_LotR & " WHERE CFOLIO=" & folioR & " and tipodoc='" & sTipoDoc & "' and serie='" & sSerieDoc & "' and partida=" & iPartida)
                Else
                    ' "1" is accepted as well as ".T." because the insert block above may already
                    ' have turned ".T." into "1". Without it, a true flag would be written as 0.
                    If EtiquetasR = ".T." OrElse EtiquetasR = "1" Then
                        EtiquetasR = "1"
                    Else
                        EtiquetasR = "0"
                    End If
                    If agrupa_LotR = ".T." OrElse agrupa_LotR = "1" Then
                        agrupa_LotR = "1"
                    Else
                        agrupa_LotR = "0"
                    End If

                    operacion("UPDATE SEGUIMIENTO SET ESTADO=" & EstadoR & ", DEPTO='" & sDepartamento & "', FECHA='" & FechaServer.ToString("yyyyMMdd HH:mm:ss") & "'" & ", OBSERVACIO=" & observacioR & ", ETIQUETAS=" & EtiquetasR & ", AGRUPA_LOT=" & agrupa_LotR & " WHERE CFOLIO=" & folioR & " and tipodoc='" & sTipoDoc & "' and serie='" & sSerieDoc & "' and partida=" & iPartida)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Inserts one row into Log_Reprograma, stamped with the server's clock rather than the local
    ''' one. Text values are escaped. The numeric arguments are concatenated as-is, and none of the
    ''' ByRef arguments are changed.
    ''' </summary>
    Public Sub mtoLog_Reprograma(ByRef sUsuario As String, ByRef sOrden As String, ByRef iId_Produ01B As Integer, ByRef iMotivo_Reprog As Integer, ByRef bTipo_Reprogramacion As Integer, ByRef dHoras_ext As Double, ByRef sOrden_Mov As String)
        Dim oTempo As CLSLlenaControl
        'Obtenemos la fecha/hora actual del servidor
        Dim FechaServer As DateTime
        oTempo = New CLSLlenaControl
        FechaServer = oTempo.FechaServer()
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            operacion("Insert into Log_Reprograma (Usuario, Orden, Producto, Motivo, Tipo_Rep, Horas_Ext, Orden_mov, Fecha) VALUES ('" & EscapaTexto(sUsuario) & "','" & EscapaTexto(sOrden) & "'," & iId_Produ01B & "," & iMotivo_Reprog & "," & bTipo_Reprogramacion & "," & dHoras_ext & ",'" & EscapaTexto(sOrden_Mov) & "'," & "{^" & FechaServer.ToString("yyyy/MM/dd HH:mm:ss") & "}" & ")")
        Else
            operacion("Insert into Log_Reprograma (Usuario, Orden, Producto, Motivo, Tipo_Rep, Horas_Ext, Orden_mov, Fecha) VALUES ('" & EscapaTexto(sUsuario) & "','" & EscapaTexto(sOrden) & "'," & iId_Produ01B & "," & iMotivo_Reprog & "," & bTipo_Reprogramacion & "," & dHoras_ext & ",'" & EscapaTexto(sOrden_Mov) & "','" & FechaServer.ToString("yyyyMMdd HH:mm:ss") & "')")
        End If

    End Sub


    ''' <summary>
    ''' Makes a value safe to embed between single quotes for the active back end. Example: "O'Neil"
    ''' becomes "O'+CHR(39)+'Neil" for AdminPAQ, which inside the quotes forms a concatenation
    ''' expression, or "O''Neil" for SQL Server.
    ''' </summary>
    Private Function EscapaTexto(ByVal texto As String) As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Return Replace(texto, "'", "'+CHR(39)+'")
        End If
        Return Replace(texto, "'", "''")
    End Function

    Public Sub New()

    End Sub
End Class
