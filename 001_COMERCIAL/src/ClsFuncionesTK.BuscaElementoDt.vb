' Finds the first row whose first column equals codigo, adds its third column to valor, stores its
' index in pos and returns 1; with no match it returns 0.
Option Compare Text

Imports COMERCIAL.Tipos

Partial Public Class ClsFuncionesTK

    Function buscaelementodt(ByRef dtMp As DataTable, ByVal codigo As String, ByRef valor As Double, ByRef pos As Integer) As Double

        Dim resultado As Double = 0

        For x As Integer = 0 To dtMp.Rows.Count - 1

            ' Option Compare Text makes this match ignore letter case.
            Select Case dtMp(x).Item(0)

                Case codigo
                    valor += CDbl(dtMp(x).Item(2))
                    resultado = 1

                    pos = x

                    Exit For

            End Select

        Next x

        Return resultado

    End Function

End Class
