' Records that a grid line of order type P has entered tracking state 0, in the department
' configured under Ident 0 for document type 10. It acts only on rows with a value in column 1. It
' checks whether a seguimiento row exists for the folio, series and line, and then inserts or
' updates it. In both cases it appends a row to Seguimientolog, so each call adds one history
' entry. The AdminPAQ back end gets FoxPro-style literals (.T., {^...} dates, CHR(39) for quotes),
' and any other back end gets SQL Server-style ones.
Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form

    Private Sub seguimiento(ByVal lFolio As Integer, ByVal fecha As Date, ByVal i As Integer)
        Dim depto As String
        Dim cFecha As String
        Dim serie As String
        depto = Trim(IClsDevuelveDts.DevuelveValor("Depto", "tblconceptostk", "WHERE Ident=0 AND ctipodoc=10", "S"))
        If DgvPedidos.Item(1, i).Value <> "" Then
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' Quotes are escaped by closing the literal and splicing in CHR(39). Series A'B
                ' becomes 'A'+CHR(39)+'B' once wrapped in the query's quotes.
                serie = Replace(Txtserie.Text, "'", "'+CHR(39)+'")
                depto = Replace(depto, "'", "'+CHR(39)+'")
                If IClsDevuelveDts.DevuelveValor("cfolio", "seguimiento", "where cfolio=" & lFolio & " and tipodoc='P' and serie='" & serie & "' and partida=" & i + 1, "S").Trim = "NULL" Then
                    IClsManttoTablas.operacion("INSERT INTO seguimiento(Cfolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo)VALUES(" & lFolio & ",0,'" & depto & "',.T.,.T.,0," & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P','" & serie & "'," & i + 1 & ",0)")
                    IClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(" & lFolio & ",0,'" & depto & "',.T.,.T.,0," & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P','" & serie & "'," & i + 1 & ")")
                Else
                    IClsManttoTablas.operacion("UPDATE seguimiento set estado=0,depto='" & depto & "',fecha=" & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & " WHERE cfolio=" & lFolio & " and tipodoc='P' and serie='" & serie & "' and partida=" & i + 1)
                    IClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(" & lFolio & ",0,'" & depto & "',.T.,.T.,0," & fecha.ToString("{^yyyy/MM/dd HH:mm:ss}") & ",'P','" & serie & "'," & i + 1 & ")")
                End If

            Else

                cFecha = fecha.ToString("yyyyMMdd hh:mm:ss")
                ' Doubling quotes keeps a series such as A'B inside one literal, 'A''B'.
                serie = Replace(Txtserie.Text, "'", "''")
                depto = Replace(depto, "'", "''")
                If IClsDevuelveDts.DevuelveValor("cfolio", "seguimiento", "where cfolio=" & lFolio & " and tipodoc='P' and serie='" & serie & "' and partida=" & i + 1, "S").Trim = "NULL" Then
                    ' HH formats the hour on a 24-hour clock, so 3:30 pm is written 15:30:00.
                    IClsManttoTablas.operacion("INSERT INTO seguimiento(Cfolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida,explo)VALUES(" & lFolio & ",0,'" & depto & "',1,1,0,'" & fecha.ToString("yyyyMMdd HH:mm:ss") & "','P','" & serie & "'," & i + 1 & ",0)")
                    IClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(" & lFolio & ",0,'" & depto & "',1,1,0,'" & fecha.ToString("yyyyMMdd HH:mm:ss") & "','P','" & serie & "'," & i + 1 & ")")
                Else
                    ' Only estado, depto and fecha are reset. Etiquetas, Agrupa_lot, Observacio
                    ' and explo keep their stored values.
                    IClsManttoTablas.operacion("UPDATE seguimiento set estado=0,depto='" & depto & "',fecha='" & fecha.ToString("yyyyMMdd HH:mm:ss") & "' WHERE cfolio=" & lFolio & " and tipodoc='P' and serie='" & serie & "' and partida=" & i + 1)
                    IClsManttoTablas.operacion("INSERT INTO Seguimientolog(cFolio,Estado,Depto,Etiquetas,Agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(" & lFolio & ",0,'" & depto & "',1,1,0,'" & fecha.ToString("yyyyMMdd HH:mm:ss") & "','P','" & serie & "'," & i + 1 & ")")
                End If
            End If
        End If
    End Sub

End Class
