Partial Public Class FrmIng23
    ' tipoMsn of CLSLlenaControl.Mensaje (0 info / clear, 1 alert)
    Private Const cNumInicio As Short = 0
    Private Const eOpcGral1 As Short = 0
    Private Const eOpcGral4 As Short = 1
End Class
