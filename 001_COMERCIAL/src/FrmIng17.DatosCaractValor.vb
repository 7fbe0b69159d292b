Partial Public Class FrmIng17

    ''' <summary>
    ''' Data access of the model/variant links (prinovioCaract_valor) around ClsEnt_CaractValor:
    ''' one row per product created from a model, with its characteristic value.
    ''' </summary>
    Private Class ClsCDatCaractValor

        Public Sub agregarValor(ByVal valores As List(Of ClsEnt_CaractValor))
            For Each valor As ClsEnt_CaractValor In valores
                ClsFuncionesTK.ConsultaParametros("INSERT INTO prinovioCaract_valor (cidmodel01, cidprodu01, valorcarac) VALUES (@p0, @p1, @p2)",
                                                  CLng(valor.cidmodel01_caractvalor), CLng(valor.cidprodu_caractvalor), CStr(valor.valorcarac_caractvalor))
            Next
            valores.Clear()
        End Sub

        Public Sub eliminaRegistro(ByVal valor As ClsEnt_CaractValor)
            ClsFuncionesTK.ConsultaParametros("DELETE FROM prinovioCaract_valor WHERE cidmodel01 = @p0 AND cidprodu01 = @p1",
                                              CLng(valor.cidmodel01_caractvalor), CLng(valor.cidprodu_caractvalor))
        End Sub
    End Class
End Class
