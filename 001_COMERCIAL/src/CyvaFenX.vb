' Binds each of fifteen managed classes, through its one shared Invocar method, to a separate
' export of the native library CyvaFenX.dll using StdCall. The classes share no managed state, so
' any state or required call order lives on the native side. The signatures come in four shapes:
' no arguments and no result, one Integer to Integer, two Integers to Integer, and two Integers to
' Boolean.
Imports System.Runtime.InteropServices

''' <summary>
''' The body stays empty: DllImport sends each call to the native export named in EntryPoint, looked
''' up in CyvaFenX.dll on first call.
''' </summary>
Public Class CyvaFenFuncion01
    ''' <summary>
    ''' If the DLL cannot be found, the first call throws DllNotFoundException. If the export name
    ''' is absent, it throws EntryPointNotFoundException, so each EntryPoint must match the native
    ''' export exactly.
    ''' </summary>
    <DllImport("CyvaFenX.dll", EntryPoint:="fyzakfbcz", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub Invocar()
    End Sub
End Class

Public Class CyvaFenFuncion02
    ''' <summary>
    ''' Under StdCall the native function removes its own arguments from the stack, so a parameter
    ''' count or convention that differs from the native side unbalances the stack.
    ''' </summary>
    <DllImport("CyvaFenX.dll", EntryPoint:="xxbxdlgxb", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub Invocar()
    End Sub
End Class

Public Class CyvaFenFuncion03
    <DllImport("CyvaFenX.dll", EntryPoint:="zenthesde", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub Invocar()
    End Sub
End Class

Public Class CyvaFenFuncion04
    ''' <summary>
    ''' Integer is passed by value as a 32-bit signed value in both directions.
    ''' </summary>
    <DllImport("CyvaFenX.dll", EntryPoint:="uyxyshhda", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion05
    <DllImport("CyvaFenX.dll", EntryPoint:="lbtrzzkoh", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer, ByVal y As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion06
    <DllImport("CyvaFenX.dll", EntryPoint:="jfavazaqv", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion07
    <DllImport("CyvaFenX.dll", EntryPoint:="oxlrripkr", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion08
    <DllImport("CyvaFenX.dll", EntryPoint:="wgxqblccg", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer, ByVal y As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion09
    <DllImport("CyvaFenX.dll", EntryPoint:="xemmqopiq", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion10
    <DllImport("CyvaFenX.dll", EntryPoint:="hruzatmcl", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion11
    <DllImport("CyvaFenX.dll", EntryPoint:="qmuaumxqk", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub Invocar()
    End Sub
End Class

Public Class CyvaFenFuncion12
    ''' <summary>
    ''' By default a Boolean return is marshaled as a 4-byte Win32 BOOL, so any nonzero native
    ''' result becomes True and zero becomes False.
    ''' </summary>
    <DllImport("CyvaFenX.dll", EntryPoint:="dfxcktypw", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer, ByVal y As Integer) As Boolean
    End Function
End Class

Public Class CyvaFenFuncion13
    <DllImport("CyvaFenX.dll", EntryPoint:="ivebcqhpr", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Sub Invocar()
    End Sub
End Class

Public Class CyvaFenFuncion14
    <DllImport("CyvaFenX.dll", EntryPoint:="dadjpqgpa", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class

Public Class CyvaFenFuncion15
    <DllImport("CyvaFenX.dll", EntryPoint:="zoqjpvjea", CallingConvention:=CallingConvention.StdCall)>
    Public Shared Function Invocar(ByVal x As Integer) As Integer
    End Function
End Class
