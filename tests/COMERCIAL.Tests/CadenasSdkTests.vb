Imports Xunit

' Las llaves de documento del SDK van rellenas con blancos y terminadas en Chr(0); al leerlas se
' quita el nulo.
Public Class CadenasSdkTests
    <Fact>
    Public Sub RellenaConBlancosDejaElLargoYTerminaEnNulo()
        Dim texto As String = "  A1 "
        Dim llave As String = COMERCIAL.Funciones_Globales.f_RellenaConBlancos(texto, 6)
        Assert.Equal("A1   " & Chr(0), llave)
        Assert.Equal("A1", COMERCIAL.Funciones_Globales.f_QuitaCaracterNulo(llave))
    End Sub
End Class

' Los textos que el usuario escribe van entre comillas en el SQL de las formas (FrmGen07, FrmIng20).
Public Class ValidarSqlTests
    <Fact>
    Public Sub LaComillaSeDuplicaYElRestoQuedaIgual()
        Assert.Equal("O''Brien a_b%", COMERCIAL.Funciones_Globales.ValidarSQL("O'Brien a_b%"))
    End Sub
End Class
