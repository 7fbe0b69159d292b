' Calls a web API below the IPBase setting with GET or JSON POST and turns each answer into a
' typed object with Newtonsoft.Json. Before each request, GetSync runs ValidarToken, which logs in
' again when the token is missing or expired, and then sends the token as a Bearer header. Both
' calls read the body before checking the status, so an error body with a "detail" field becomes
' an exception carrying that text. WsParametro supplies GetSync's query pairs.
Imports System.Configuration
Imports System.Net.Http
Imports Newtonsoft.Json
Public Module WsLicenciamiento


    ''' <summary>
    ''' No separator is added between IPBase and the fixed path, so IPBase must carry its own
    ''' trailing slash.
    ''' </summary>
    ReadOnly UrlBase As String = ConfigurationManager.AppSettings("IPBase") + "LicenciamientoWS/api/"

    Public Function GetSync(Of T As New)(Usuario As Usuario, Ruta As String, ParamArray Parametros() As WsParametro) As T
        Dim s As New T
        Dim JsonText As String = ""
        Try
            Dim Url As String = $"{UrlBase }{Ruta}{If(Parametros.Count = 0, "?", "")}"
            Dim hc As New HttpClient
            ' ValidarToken may log in again here.
            Usuario.Token = ValidarToken(Usuario)
            If Usuario Is Nothing Then
                Throw New Exception("Failed to connect")
            End If
            hc.DefaultRequestHeaders.Add("Authorization", $"Bearer {Usuario.Token.Token_}")
            For Each p As WsParametro In Parametros
                ' Each parameter is appended as &name=value, using the value's text form; Dates
                ' were already formatted by WsParametro.
                Url += ($"&{p.Nombre_}=") & p.Valor_
            Next
            Dim resp As HttpResponseMessage = hc.GetAsync(New Uri(Url)).Result
            ' The body is read before EnsureSuccessStatusCode so the catch block can still inspect
            ' an error response's text.
            JsonText = resp.Content.ReadAsStringAsync.Result
            resp.EnsureSuccessStatusCode()
            s = JsonConvert.DeserializeObject(Of T)(JsonText)
        Catch ex As Exception
            ' A name-resolution failure retries the same request by calling itself with the same
            ' arguments.
            If ex.InnerException Is Nothing = False AndAlso ex.InnerException.Message = "Error: NameResolutionFailure" Then
                s = GetSync(Of T)(Usuario, Ruta, Parametros)
            ElseIf ex.Message.Contains("Failed to connect") Then
                Throw New Exception("No se puede conectar, revise su conexión a internet", ex)
            ElseIf JsonText.Contains("""detail"":") Then
                Dim vp As ValidationProblem = JsonConvert.DeserializeObject(Of ValidationProblem)(JsonText)
                Throw New Exception(vp.Detail)
            Else
                ' The message is shown to the user first. Then an exception carries the raw body,
                ' or a generic message when no body was read.
                MessageBox.Show(ex.Message)
                Throw New Exception(If(JsonText = "", "Ocurrió un error al procesar la solicitud.", JsonText))

            End If

        End Try
        Return s
    End Function

    ''' <summary>
    ''' Sends cuerpo as JSON to the route and returns the answer read as T. The login route is
    ''' the one that gives the token, so no Authorization header is sent before there is one.
    ''' </summary>
    Public Function Post(Of T)(Usuario As Usuario, Ruta As String, cuerpo As Object) As T
        Dim JsonText As String = ""
        Try
            Dim hc As New HttpClient
            If Usuario.Token IsNot Nothing Then
                hc.DefaultRequestHeaders.Add("Authorization", $"Bearer {Usuario.Token.Token_}")
            End If
            Dim contenido As New StringContent(JsonConvert.SerializeObject(cuerpo), System.Text.Encoding.UTF8, "application/json")
            Dim resp As HttpResponseMessage = hc.PostAsync(New Uri(UrlBase & Ruta), contenido).Result
            JsonText = resp.Content.ReadAsStringAsync.Result
            resp.EnsureSuccessStatusCode()
            Return JsonConvert.DeserializeObject(Of T)(JsonText)
        Catch ex As Exception
            If JsonText.Contains("""detail"":") Then
                Dim vp As ValidationProblem = JsonConvert.DeserializeObject(Of ValidationProblem)(JsonText)
                Throw New Exception(vp.Detail)
            End If
            ' When no body was read, the connection message is used, and the original exception is
            ' kept as the inner one.
            Throw New Exception(If(JsonText = "", "No se puede conectar, revise su conexión a internet", JsonText), ex)
        End Try
    End Function

    Public Function ValidarToken(Usuario As Usuario) As Token
        ' Example: if FechaCaduca is a minute earlier than now, Login runs. Either way, what
        ' Usuario.Token holds afterwards is returned.
        If Usuario.Token Is Nothing OrElse Usuario.Token.FechaCaduca < Date.Now Then
            Call Usuarios.Login(Usuario)
        End If
        Return Usuario.Token
    End Function
End Module

Public Class WsParametro
    Public Property Nombre_ As String
    Public Property Valor_ As Object
    Public Sub New(nombre As String, valor As Object)
        Me.Nombre_ = nombre
        ' Dates become text with milliseconds and a literal T separator. Other values are stored
        ' as given.
        If TypeOf valor Is Date Then
            valor = CType(valor, Date).ToString("yyyy-MM-ddTHH:mm:ss.fff")
        End If
        Me.Valor_ = valor
    End Sub
End Class
