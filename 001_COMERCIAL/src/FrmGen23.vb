''' <summary>
''' Lets a user, after re-entering their password, empty a fixed set of database tables by deleting
''' every row in them. Either the form's button or its toolbar item runs saldoCero, which first
''' calls ValidaUsuario to check the typed password against the stored one. ValidaUsuario briefly
''' switches the shared OdbConnection to another database for that lookup and then switches it back.
''' Only when it returns 70 does saldoCero build the table list, ask for confirmation and run one
''' unconditional DELETE per table while advancing a progress bar. The chkIng box adds a second
''' group of tables to the list.
''' </summary>
Public Class FrmGen23
    Dim IClsConfiguraControl As New CLSConfiguraControl
    Dim ICLSLlenaControl As New CLSLlenaControl
    Dim iClsDevuelveDts As New CLSdevuelveDts
    Private IClsManttoTablas As New ClsManttoTablas

    ''' <summary>
    ''' Resets the form for each opening: clears the message area, zeroes the progress bar and
    ''' unticks chkIng, so the extra tables are left out unless the user ticks it again.
    ''' </summary>
    Private Sub FrmGen23_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            IClsConfiguraControl.InicializaForm(Me, "Saldo Cero")
            Me.BackColor = System.Drawing.SystemColors.Control
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 1)
            ProgressBar1.Value = 0
            chkIng.Checked = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        saldoCero()
    End Sub
    ''' <summary>
    ''' Nothing is deleted unless the password check returns 70 and the user then answers Yes.
    ''' </summary>
    Private Sub saldoCero()
        Dim iuser As Byte = ValidaUsuario(Trim(mskAcceso.Text))
        ' Any other result, such as 1 for a wrong password, ends the routine silently;
        ' ValidaUsuario has already shown the message.
        If iuser = 70 Then
            ' The base list has 64 entries, and every statement built from it has no WHERE clause,
            ' so each of these tables is emptied completely.
            Dim tablas As List(Of String) = New List(Of String)(New String() {"seguimiento", "seguimientolog", "planea_produccion",
                                                                          "transacciodocto", "transacciomovi",
                                                                          "acumuladolotestk",
                                                                          "tblReservado", "tblmovcostos", "doc_embarque", "mov_embarque",
                                                                          "log_entregas_parciales",
                                                                          "subproducto",
                                                                         "tblActividades", "tblasignacion", "tblcapamov", "tblcostosgraltk", "tblcostunidmtks",
                                                                          "tbldetallecostostk", "tblgextras", "tblmaxmintk", "tblmonext",
                                                                          "tbloperarios", "tblprorrateoop", "tblsegcostoetks",
                                                                          "tiempos_de_liberacion",
                                                                          "mails",
                                                                          "tblcalendario",
                                                                          "cat_sustitutos",
                                                                          "cat_unidades",
                                                                          "dias_no_laborales",
                                                                          "fecha_cliente",
                                                                          "lista_v2",
                                                                          "lista",
                                                                          "listaprecio",
                                                                          "log_precios", "log_precios_v2", "log_reprograma",
                                                                          "moldeintegrador",
                                                                          "planeaseries",
                                                                          "seguiprod",
                                                                          "sustitucionmulti",
                                                                          "tblasignagto", "tblbitacora", "tblbitacora_cupones", "tblcapturaoper", "tblconcepgastostks", "tblconceptos_improductivos",
                                                                          "tblconceptosgastos", "tblcostoclasif", "tblcostosetks", "tblcupones", "tbldepartamentos", "tbldistribucion", "tblestruccaracteristicas",
                                                                          "tbletiqueta", "tblfactorserv", "tblmarbetes", "tblmovext", "tblmovext", "tblplaneamov",
                                                                          "tkscaract_valor", "tkscaracteristicas",
                                                                          "tksclienprod", "tksvalorcaracteristicas"})
            ' Ticking chkIng appends 12 more tables, for 76 in all.
            If chkIng.Checked = True Then
                tablas.Add("procesos")
                tablas.Add("maquinas")
                tablas.Add("moldes")
                tablas.Add("grupos")
                tablas.Add("moldes_maquina")
                tablas.Add("estruc_producto")
                tablas.Add("tblformuladocto")
                tablas.Add("tblformulas")
                tablas.Add("tblnombreformula")
                tablas.Add("tblvalorformula")
                tablas.Add("tblturnos")
                tablas.Add("unidad_conversion")
            End If
            ' Answering No exits before any statement runs.
            Dim resp As MsgBoxResult = MsgBox("Estás a punto de eliminar datos ¿Deseas continuar?", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.YesNo, MsgBoxStyle), "Confirmar eliminación")
            Select Case resp
                Case MsgBoxResult.No
                    Exit Sub
                Case MsgBoxResult.Yes
                    ProgressBar1.Visible = True
                    ProgressBar1.Value = 0
                    ' The bar uses a fixed 0–30 scale instead of the table count, so lists of any
                    ' length fill the same range.
                    ProgressBar1.Maximum = 30
                    ' Tables are emptied one at a time, in list order.
                    For i As Integer = 1 To tablas.Count Step +1
                        IClsManttoTablas.operacion("delete from " + tablas.Item(i - 1))
                        ' The value is the share of tables done, scaled to 30. With 64 tables,
                        ' i=32 gives 32*30/64 = 15, and the last table gives exactly 30.
                        ProgressBar1.Value = (i * 30) / tablas.Count
                    Next
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Se han eliminado los registros", 3)
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Returns 70 when the typed text matches the stored password for FrmPrincipal.Susuario, and 1
    ''' otherwise. The starting value 4 is always overwritten.
    ''' </summary>
    Friend Function ValidaUsuario(ByRef sUsuario As String)
        Dim rdiuser As Byte
        rdiuser = 4
        Dim rutadefault As String = FrmPrincipal.PRutaEmpresa
        Dim rutad As String
        ' Chooses the database that holds the user table: for AdminPAQ, the company path cut at
        ' its last backslash; for the other named system, a fixed name; otherwise the configured
        ' database.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            rutad = Mid(rutadefault, 1, rutadefault.LastIndexOf("\"))
        Else
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                rutad = "CompacWAdmin"
            Else
                rutad = OdbConnection.sBaseDatos
            End If
        End If
        ' Repoints the shared connection so the DevuelveValor lookup reads from that database.
        OdbConnection.CreaConnection(rutad, OdbConnection.sTipoSistema)
        ' The stored password is trimmed before the comparison, so trailing spaces in the column
        ' do not cause a mismatch.
        If sUsuario <> Trim(iClsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" + FrmPrincipal.Susuario, "S")) Then
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Contraseña incorrecta", 0)
            mskAcceso.Focus()
            mskAcceso.SelectAll()
            rdiuser = 1
        Else
            rdiuser = 70
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 2)
        End If
        ' Restores the company connection, which the DELETE statements in saldoCero and the rest
        ' of the program expect to be active.
        OdbConnection.CreaConnection(rutadefault, OdbConnection.sTipoSistema)
        ValidaUsuario = rdiuser
    End Function

    Private Sub FrmGen23_HandleDestroyed(sender As Object, e As EventArgs) Handles MyBase.HandleDestroyed
        ' Disposing checks whether disposal is already under way, so Dispose is not started a
        ' second time when the handle is destroyed during disposal.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub tstConsulta_Click(sender As Object, e As EventArgs) Handles tstConsulta.Click
        saldoCero()
    End Sub

    Private Sub tstSalir1_Click(sender As Object, e As EventArgs) Handles tstSalir1.Click
        Me.Dispose()
        Me.Close()
    End Sub
End Class
