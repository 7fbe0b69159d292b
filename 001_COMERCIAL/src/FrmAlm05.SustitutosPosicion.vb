' Adds to the nested substitutes class a read-write integer position that is stored in i_Posicion.
Imports System.Data.OleDb
Imports Newtonsoft
Imports System.Net.Http

Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    'classe para el manejo de los Sustitutos
    Partial Public Class cSustitutos

        ''' <summary>
        ''' No check is made, so any Integer, including zero or a negative, is stored exactly as
        ''' given.
        ''' </summary>
        Public Property iPosicion() As Integer
            Get
                Return i_Posicion
            End Get
            Set(value As Integer)
                i_Posicion = value
            End Set
        End Property
    End Class

End Class
