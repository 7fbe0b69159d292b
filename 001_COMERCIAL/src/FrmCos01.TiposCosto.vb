Partial Public Class FrmCos01

    ''' <summary>
    ''' Tipo de gasto que costea costoProd (columna tipogasto de tblConcepGastosPrinovio, que
    ''' FrmCos15 da de alta con 0). Componente vale lo mismo que Producto: al reiniciar iCalcular
    ''' tras cada orden, la siguiente vuelve a contar como completa (MeCosto.Completo).
    ''' </summary>
    Private Enum eCosto As Byte
        Producto = 0
        Gasto = 1
        Componente = 0
    End Enum

    ''' <summary>Estado de una orden al costear por rango: sólo las completas se exportan.</summary>
    Private Enum MeCosto As Byte
        Completo = 0
        SinEpaque = 1
    End Enum

End Class
