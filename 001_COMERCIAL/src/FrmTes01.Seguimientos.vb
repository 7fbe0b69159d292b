' Keeps the per-line tracking state of the loaded order and supplies the checks the shipping
' handler relies on. seguimientos inserts or updates one Seguimiento row per folio, serie and line
' and appends a matching Seguimientolog row on each call, with the state resolved through
' tblconceptostk. btnConcep fills Txtserie, which seguimientos uses as part of that key, and
' fechacli compares line arrival dates with a configured lead time before a materials release.
' DgvPedidos_CellClick reads back the state of a clicked line using the same 1-based line number.
Imports System.Net.Mail
Imports ObviLio

Partial Public Class FrmTes01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' estado is either an Ident already or the clave of a type-10 concept; observ is placed into
    ''' the SQL unquoted, so callers pass numeric text such as "0" or the Str of a combo value.
    ''' </summary>
    Private Sub seguimientos(estado As String, observ As String, partida As Int32)
        ' A clave with no matching concept throws on Rows(0) before anything is written.
        Dim idEdo As Integer = If(IsNumeric(estado), CInt(estado), CInt(ClsFuncionesTK.ConsultaParametros("SELECT Ident FROM tblconceptostk WHERE ctipodoc=10 AND clave=@p0", estado.Trim).Rows(0)(0)))
        Dim depto As String
        ' Keeps the first ten characters of the server date text; when that text starts with a
        ' ten-character date the time is dropped, and the formatted values below show 00:00:00.
        Dim fh As Date = Mid(IClsLlenaControl.FechaServer(), 1, 10)
        Dim serie As String = Me.Txtserie.Text
        Dim bnd As Int32
        ' The department stored with each tracking row comes from the concept, not from the user.
        depto = Trim(IClsDevuelveDts.DevuelveValor("Depto", "tblconceptostk", "WHERE Ident=" & idEdo, "S"))
        ' Placeholders are filled by position from the arguments that follow; a count of zero
        ' selects the insert path, anything else the update, so Seguimiento keeps one row per
        ' folio, serie and line.
        bnd = ClsFuncionesTK.ConsultaParametros("SELECT cfolio FROM seguimiento WHERE cfolio = @p0 and tipodoc='P' and serie=@p1 and partida=" & partida,
                                                Val(Me.TxtNoPedido.Text), serie).Rows.Count
        If bnd = 0 Then

            ' The "AdminPAQ" statements take a {^...} literal built from the full server date; the
            ' others take quoted text from fh. A first insert always writes explo as 0.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimiento (cFolio,Estado,Depto,Observacio,Fecha,tipodoc,serie,partida,explo)values(@p0," & idEdo & ",@p1," & observ & ",{^" & IClsLlenaControl.FechaServer() & "},'P',@p2," & partida & ",0)", Val(Me.TxtNoPedido.Text), depto, serie)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1," & observ & ",{^" & IClsLlenaControl.FechaServer() & "},'P',@p2," & partida & ")", Val(Me.TxtNoPedido.Text), depto, serie)
            Else
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimiento (cFolio,Estado,Depto,Observacio,Fecha,tipodoc,serie,partida,explo)values(@p0," & idEdo & ",@p1," & observ & ",'" & fh.ToString("yyyyMMdd HH:mm:ss") & "','P',@p2," & partida & ",0)", Val(Me.TxtNoPedido.Text), depto, serie)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1," & observ & ",'" & fh.ToString("yyyyMMdd HH:mm:ss") & "','P',@p2," & partida & ")", Val(Me.TxtNoPedido.Text), depto, serie)
            End If


        Else
            ' The update changes state, department, observation and date in place, while the log
            ' insert keeps the history; the "AdminPAQ" log writes .F. for etiquetas and agrupa_lot
            ' where the other writes 0.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then

                ' depto is the first argument here because @p0 is the first placeholder, in the
                ' SET clause; folio and serie follow in WHERE order.
                ClsFuncionesTK.ConsultaParametros("UPDATE Seguimiento SET Estado=" & idEdo & ",depto=@p0,Observacio=" & observ & ",Fecha={^" & fh.ToString("yyyy/MM/dd") & "} WHERE cfolio = @p1 and tipodoc='P' and serie=@p2 and partida=" & partida, depto, Val(Trim(Me.TxtNoPedido.Text)), serie)
                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,etiquetas,agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1,.F.,.F.," & observ & ",{^" & fh.ToString("yyyy/MM/dd") & "},'P',@p2," & partida & ")", Val(Trim(Me.TxtNoPedido.Text)), depto, serie)

            Else

                ClsFuncionesTK.ConsultaParametros("UPDATE Seguimiento SET Estado=" & idEdo & ",depto=@p0,Observacio=" & observ & ",Fecha='" & fh.ToString("yyyyMMdd") & "' WHERE cfolio = @p1 and tipodoc='P' and serie=@p2 and partida=" & partida, depto, Val(Trim(Me.TxtNoPedido.Text)), serie)

                ClsFuncionesTK.ConsultaParametros("INSERT INTO Seguimientolog (cFolio,Estado,Depto,etiquetas,agrupa_lot,Observacio,Fecha,tipodoc,serie,partida)values(@p0," & idEdo & ",@p1,0,0," & observ & ",'" & fh.ToString("yyyyMMdd HH:mm:ss") & "','P',@p2," & partida & ")", Val(Trim(Me.TxtNoPedido.Text)), depto, serie)
            End If

        End If

    End Sub


    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        Me.Close()
    End Sub

    Private Sub TxtNoPedido_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub ToolStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    ''' <summary>
    ''' The search form takes its columns, table and filter from these shared OdbConnection fields,
    ''' so they must all be set before BuscaF3 runs.
    ''' </summary>
    Private Sub btnConcep_Click(sender As Object, e As EventArgs) Handles btnConcep.Click
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "ccodigoc01"
                OdbConnection.GCampo2 = "cnombrec01"
                OdbConnection.GCampo3 = "cidconce01"
                OdbConnection.Gtabla = "mgw10006"
                OdbConnection.GCondicion = "WHERE ciddocum01=2 AND  "
            Else  ''ADMPAQ ADMINISTRATIVO
                OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
                OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                OdbConnection.GCampo3 = "CIDCONCEPTODOCUMENTO"
                OdbConnection.Gtabla = "admConceptos"
                OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE=2 AND "
            End If
            IClsConfiguraControl.BuscaF3(txtCodCon, 3, 15, Nothing)
            ' An empty code after the search leaves the concept, description and serie unchanged.
            txtCodCon.Text = FrmGen002_Busquedas.GCodigo
            If Me.txtCodCon.Text <> "" Then
                iIdConcep = FrmGen002_Busquedas.Gidentificador
                Me.txtDesCon.Text = FrmGen002_Busquedas.GDescripcion.Trim
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' The concept's default serie becomes the serie part of the tracking key
                    ' seguimientos uses for every line.
                    Me.Txtserie.Text = IClsDevuelveDts.DevuelveValor("cseriepo01", "mgw10006", "WHERE cidconce01=" & iIdConcep, "S").Trim
                Else
                    Me.Txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "where CIDCONCEPTODOCUMENTO=" & iIdConcep, "S").Trim
                    ' Only this branch turns the text NULL into an empty serie.
                    If Txtserie.Text = "NULL" Then Me.Txtserie.Text = ""
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub DgvPedidos_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellContentClick

    End Sub

    Private Sub txtPwd_GotFocus(sender As Object, e As EventArgs)
        IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "", 19)
    End Sub

    Private Sub txtPwd_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub TxtNoPedido_TextChanged_1(sender As Object, e As EventArgs) Handles TxtNoPedido.TextChanged

    End Sub

    Private Sub txtPwd_GotFocus1(sender As Object, e As EventArgs) Handles txtPwd.GotFocus
        IClsLlenaControl.Mensaje(Me.LblInfo, Me.PictureBox2, "", 13)
    End Sub
    ''' <summary>
    ''' Returns 10 when the Validar flag of tblconfiguraciontk ident 14 is not true or every line
    ''' passes, 30 when a line has no arrival date, and 50 when a line arrives too soon; 50 wins
    ''' over 30.
    ''' </summary>
    Private Function fechacli() As Byte
        Dim Plg1, Plg2 As String
        Plg1 = "" : Plg2 = ""
        fechacli = 10
        If IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 14 ", "S") = True Then
            Dim vl As String
            ' Valor is the minimum number of days between the server date and a line's arrival
            ' date.
            vl = IClsDevuelveDts.DevuelveValor("Valor", "tblconfiguraciontk", "WHERE ident = 14", "S")
            ' Stops one row short of RowCount, so the grid's last row is never checked.
            For i As Integer = 0 To DgvPedidos.RowCount - 2
                If DgvPedidos.Item("cproducto", i).Value <> "" Then
                    If DgvPedidos.Item("Fecha_llegada", i).Value = "" Then
                        Plg1 = Plg1 & DgvPedidos.Rows(i).Cells(1).Value & " --> " & DgvPedidos.Rows(i).Cells(2).Value & ControlChars.Cr
                    Else

                        If vl = 0 Or vl = "NULL" Or vl <= 0 Then
                        Else
                            Dim fql As Date = IClsLlenaControl.FechaServer()
                            Dim x As Date = FormatDateTime((DgvPedidos.Item("Fecha_llegada", i).Value), vbShortDate)
                            Dim y As Date = FormatDateTime(IClsLlenaControl.FechaServer, vbShortDate)
                            ' Days from the server date to the arrival date: with Valor 15 and
                            ' arrival 10 days ahead, difd is 10, which is below 15, so the line is
                            ' listed and 10 is stored as T_faltante.
                            Dim difd As Integer = DateDiff(DateInterval.Day, y, x)
                            ' resta las fechas

                            If difd < vl Then
                                Plg2 = Plg2 & DgvPedidos.Item("ID_Pedido", i).Value & " --> " & DgvPedidos.Item("Articulo", i).Value & ControlChars.Cr
                                ' The Tiempos_de_liberacion row is written during the check,
                                ' before the warning appears and whatever the caller does next.
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    ClsFuncionesTK.ConsultaParametros("INSERT INTO Tiempos_de_liberacion (Cfolio,depto,T_faltante,fecha) VALUES (@p0,'Ventas'," & difd & ",{^" & Format(IClsLlenaControl.FechaServer(), "yyyy/MM/dd") & "})", Val(Me.TxtNoPedido.Text))
                                Else
                                    ClsFuncionesTK.ConsultaParametros("INSERT INTO Tiempos_de_liberacion (Cfolio,depto,T_faltante,fecha) VALUES (@p0,'Ventas'," & difd & ",'" & IClsLlenaControl.FechaServer().ToString("yyyyMMdd") & "')", Val(Me.TxtNoPedido.Text))
                                End If
                            End If
                        End If

                    End If
                    ''fin de la validacion del los dia s de la fecha de entrega
                End If

            Next
            If Plg1 <> "" Then
                MsgBox("Las siguientes partidas no tienen fecha de cliente" & ControlChars.Cr & Plg1, 0 + 0, Nothing)
                fechacli = 30
            End If
            If Plg2 <> "" Then
                ' Style 16 shows the lead-time warning as critical, while the missing-date warning
                ' above uses plain style 0.
                MsgBox("Las siguientes partidas no tienen los " & Int(vl) & " días para la producción:" & ControlChars.Cr & Plg2, 0 + 16, Nothing)
                fechacli = 50
            End If

        End If

    End Function


    Private Sub DgvPedidos_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvPedidos.CellClick
        ' The clicked row index plus one is the partida seguimientos wrote for that line, so the
        ' label shows that line's state clave.
        Me.LblEdo.Text = IClsDevuelveDts.DevuelveValorParametros("SELECT clave FROM tblconceptostk as E INNER JOIN seguimiento as S ON E.Ident=S.Estado WHERE ctipodoc=10 and Cfolio=@p0 and partida=" & Me.DgvPedidos.CurrentRow.Index + 1 & " and tipodoc='P'", "S", Val(Me.TxtNoPedido.Text))
    End Sub
End Class
