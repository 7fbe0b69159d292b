' Login passes the Usuario to WsLicenciamiento.Post and stores the returned Token on that same
' instance. It stamps FechaCreacion with the current time and FechaCaduca 13 minutes later, or
' clears Token when Token_ is empty.
Imports System.IdentityModel.Tokens.Jwt

Module Usuarios
    Public Function Login(Usuario As Usuario) As Usuario
        Usuario.Token = WsLicenciamiento.Post(Of Token)(Usuario, "SeguridadSW/Login", Usuario)
        ' In Visual Basic, comparing with "" treats a Nothing Token_ as empty, so it also takes
        ' the Else branch.
        If Usuario.Token.Token_ <> "" Then
            Dim Claims = (New JwtSecurityToken(Usuario.Token.Token_)).Claims
            Usuario.Token.FechaCreacion = DateTime.Now
            Usuario.Token.FechaCaduca = DateTime.Now.AddMinutes(13)
        Else
            Usuario.Token = Nothing
        End If
        Return Usuario
    End Function
End Module
