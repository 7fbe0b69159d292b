' Writes tracking states for single order lines and checks quantities against a per-product box
' value. seguimientos records state idEdo for one line of the order in txtFolio and Txtserie. It
' takes the department from tblconceptostk and two flags from check boxes, inserts or updates
' seguimiento, and always appends to Seguimientolog. factor acts only when varClienteStock is 1,
' which vaciarCliente sets for the customer stored under ident 25, and passes a box-rounded
' quantity back through factor1. Both methods branch on sTipoSistema between AdminPAQ and the adm*
' schema.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports System.Data.SqlClient
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub seguimientos(ByVal idEdo As Integer, ByVal observ As String, ByVal iPartida As Integer)
        Dim chketi, chkreeti As String
        ' Etiquetas takes ChkEtiqueta and Agrupa_lot takes ChkReetiqueta. Each is written as
        ' .T./.F. for AdminPAQ and as 1/0 otherwise.
        If ChkEtiqueta.Checked = True Then
            If sTipoSistema = "AdminPAQ" Then
                chketi = ".T."
            Else
                chketi = "1"
            End If
        Else
            If sTipoSistema = "AdminPAQ" Then
                chketi = ".F."
            Else
                chketi = "0"
            End If
        End If
        If ChkReetiqueta.Checked = True Then
            If sTipoSistema = "AdminPAQ" Then
                chkreeti = ".T."
            Else
                chkreeti = "1"
            End If
        Else
            If sTipoSistema = "AdminPAQ" Then
                chkreeti = ".F."
            Else
                chkreeti = "0"
            End If
        End If
        ' The timestamp comes from the server clock rather than the workstation, and the tracking
        ' row and its log row share it.
        Dim fecha As DateTime = ICLSLlenaControl.FechaServer()
        Dim edoact As String
        edoact = Trim(IClsDevuelveDts.DevuelveValor("Depto", "tblconceptostk", "WHERE Ident=" & idEdo & " AND ctipodoc=10", "S"))
        ' Folio and series go in as parameters, while idEdo, iPartida and observ are spliced into
        ' the SQL text as given. observ is not quoted, so it must already be a valid literal such
        ' as 0.
        If ClsFuncionesTK.ConsultaParametros("SELECT cfolio FROM seguimiento WHERE tipodoc='P' and cfolio = @p0 and serie=@p1 and partida=" & iPartida, Val(txtFolio.Text), Txtserie.Text).Rows.Count = 0 Then
            ''------inserción en seguimiento
            If sTipoSistema = "AdminPAQ" Then
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimiento (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo)values(@p0," & idEdo & ",@p1," & chketi & "," & chkreeti & "," & observ & "," & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P',@p2," & iPartida & ",0)", Val(txtFolio.Text), Trim(edoact), Txtserie.Text)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1," & chketi & "," & chkreeti & "," & observ & "," & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P',@p2," & iPartida & ")", Val(txtFolio.Text), Trim(edoact), Txtserie.Text)
            Else
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimiento (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo)values(@p0," & idEdo & ",@p1," & chketi & "," & chkreeti & "," & observ & ",'" & fecha.ToString("yyyyMMdd HH:mm:ss") & "','P',@p2," & iPartida & ",0)", Val(txtFolio.Text), Trim(edoact), Txtserie.Text)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1," & chketi & "," & chkreeti & "," & observ & ",'" & fecha.ToString("yyyyMMdd HH:mm:ss") & "','P',@p2," & iPartida & ")", Val(txtFolio.Text), Trim(edoact), Txtserie.Text)
            End If
        Else
            If sTipoSistema = "AdminPAQ" Then
                ' In the UPDATE the parameters shift: @p0 is the department, @p1 the folio and @p2
                ' the series, so the argument order differs from the INSERTs.
                ClsFuncionesTK.ConsultaParametros("UPDATE Seguimiento SET Estado=" & idEdo & ",depto=@p0,Etiquetas=" & chketi & ",agrupa_lot=" & chkreeti & ",Observacio=" & observ & ",Fecha=" & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & " WHERE cfolio = @p1 And tipodoc='P' and partida=" & iPartida & " and serie=@p2", Trim(edoact), Val(txtFolio.Text), Txtserie.Text)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1," & chketi & "," & chkreeti & "," & observ & "," & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P',@p2," & iPartida & ")", Val(txtFolio.Text), Trim(edoact), Txtserie.Text)
            Else
                ClsFuncionesTK.ConsultaParametros("UPDATE Seguimiento SET Estado=" & idEdo & ",depto=@p0,Etiquetas=" & chketi & ",agrupa_lot=" & chkreeti & ",Observacio=" & observ & ",Fecha='" & fecha.ToString("yyyyMMdd HH:mm:ss") & "' WHERE cfolio = @p1 AND tipodoc='P' and partida=" & iPartida & " and serie=@p2", Trim(edoact), Val(txtFolio.Text), Txtserie.Text)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1," & chketi & "," & chkreeti & "," & observ & ",'" & fecha.ToString("yyyyMMdd HH:mm:ss") & "','P',@p2," & iPartida & ")", Val(txtFolio.Text), Trim(edoact), Txtserie.Text)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The result comes back through the ByRef factor1, while cantidad, codigo and prod are only
    ''' read. Nothing happens unless varClienteStock is 1, and a Nothing code sets factor1 to 0.
    ''' </summary>
    Private Function factor(ByRef cantidad As Double, ByRef codigo As String, ByRef prod As String, ByRef factor1 As Double) As Byte
        If varClienteStock = 1 Then
            Dim icva As String = ""
            Dim ieps As String = ""
            Dim num As Double
            If codigo = Nothing Then
                factor1 = 0
            Else
                If sTipoSistema = "AdminPAQ" Then
                    ' num is the product's per-box value, from cimporte01 on AdminPAQ or
                    ' CIMPORTEEXTRA1 otherwise. A value of 0 or less skips the check and leaves
                    ' factor1 as it was.
                    num = IClsDevuelveDts.DevuelveValorParametros("SELECT cimporte01 FROM MGW10005 WHERE Ccodigop01 = @p0", "S", codigo)
                Else
                    num = IClsDevuelveDts.DevuelveValorParametros("SELECT CIMPORTEEXTRA1 FROM admProductos WHERE CCODIGOPRODUCTO = @p0", "S", codigo)
                End If
                If num > 0 Then
                    ' cantidad/num is rounded to whole boxes, with a minimum of one. For example,
                    ' 25 at 12 per box gives 2.08, so 24 is suggested. 5 gives 0.42, which is
                    ' raised to 1, so 12 is suggested.
                    Dim aux As Double = FormatNumber(cantidad / num, 0)
                    Dim aux2 As Double = CInt(aux)
                    Dim aux3 As Double = (aux - aux2)
                    If aux2 = 0 Then
                        aux2 = 1
                    End If
                    If aux3 = 0 Then
                        ' The suggested quantity is shown to the user and also copied into factor1
                        ' for the caller.
                        MsgBox("El siguiente producto " & prod & " no cuadra a cajas el valor sugerido " & num * aux2)
                        factor = 0
                        factor1 = num * aux2
                    End If
                End If
            End If
        End If
    End Function
    Private Sub TsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbSalir.Click
        Close()
    End Sub
End Class
