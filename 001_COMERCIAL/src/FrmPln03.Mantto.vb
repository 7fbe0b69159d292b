' Nests a value type holding one date and two integers inside the form.
Partial Public Class FrmPln03
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Assignment copies all three fields, so changing a copy leaves the original unchanged.
    ''' </summary>
    Structure mantto
        Public fecha As Date
        Public columna As Integer
        Public turno As Integer

    End Structure
End Class
