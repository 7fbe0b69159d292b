''' <summary>
''' Runs a timed stock check against the company database and emails alerts for products whose stock
''' is outside the minimum or maximum set for a warehouse. Load opens the connection, restores the
''' saved interval and starts Timer1. Each tick counts minutes, and when the count reaches NudTiempo
''' it clears MEnviado and starts BackgroundWorker1. DoWork loads the joined product, min/max and
''' warehouse rows into AProd. RunWorkerCompleted then sorts each row by current stock, mails the
''' below-minimum and above-maximum lists, and keeps the in-range IDs in cadenas for lblver to pass
''' to FrmRpAlm01.
''' </summary>
Public Class FrmRpAlm02
    Dim IDDTS As New CLSdevuelveDts
    Dim FTK As New ClsFuncionesTK
    Dim OFCE As New ClsAutomatizacionOffice
    Dim MANTOT As New ClsManttoTablas
    Dim Minutos As Integer
    ''' <summary>
    ''' Filled by DoWork and read by RunWorkerCompleted; column 0 holds the product ID and column 5
    ''' the warehouse ID, matching the order of the select lists.
    ''' </summary>
    Dim AProd As DataTable
    ''' <summary>
    ''' Mail body being built; emptied after each send so the minimum and maximum lists never mix.
    ''' </summary>
    Dim DatosProd As String = ""
    Dim cadenas As String = ""
    Dim PExcistenias As Double
    Dim IDProd As Integer
    Dim IDAlmacen As Integer
    Dim FRows As DataRow()
    Dim FrowsM As DataRow()
    Dim PRows As DataRow()
    ''' <summary>
    ''' Minutes counted since the last check started; reset to 0 when a check is launched.
    ''' </summary>
    Dim TIME_ESPERA As Integer = 0
    Public rutactual As String
    Public rutatemp As String

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try

            Label3.Text = Date.Now()

            ' An interval of 0 turns the automatic check off, and the minute count stays where it
            ' was.
            If NudTiempo.Value > 0 Then

                ' The timer ticks every second; the count advances on second 0, once a minute.
                If Date.Now.Second = 0 Then
                    TIME_ESPERA += 1
                End If

                ' With NudTiempo at 5, the check starts on the fifth minute boundary after the
                ' last reset. MEnviado is cleared first so RunWorkerCompleted will mail this run's
                ' results.
                If TIME_ESPERA >= NudTiempo.Value Then
                    TIME_ESPERA = 0
                    My.Settings.MEnviado = False
                    My.Settings.Save()
                    ' RunWorkerAsync throws InvalidOperationException if the worker is still busy,
                    ' and the Catch shows that message.
                    BackgroundWorker1.RunWorkerAsync()
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub FrmRpAlm02_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try

            rutactual = FrmPrincipal.PRutaEmpresa
            ' This keeps the text before the last backslash, so "C:\Emp\Datos" gives "C:\Emp".
            rutatemp = If(sTipoSistema <> "AdminPAQ", "CompacWAdmin", Mid(rutactual, 1, rutactual.LastIndexOf("\")))
            ' The connection is set up before Timer1 starts, so no scheduled check can run ahead
            ' of it.
            CreaConnection(rutactual, sTipoSistema)
            ' A saved interval of 0 keeps the designer value; setting NudTiempo.Value also fires
            ' ValueChanged, which saves the same value back.
            If My.Settings.TIMEB > 0 Then
                NudTiempo.Value = My.Settings.TIMEB
            End If
            Label6.Text = My.Settings.Ufecha
            Timer1.Start()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Try
            ' Both queries return the same column names, with the adm tables aliased to the
            ' AdminPAQ ones, so later code reads one set of names whatever the system.
            If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                AProd = IDDTS.DevuelveDTS(" M5.CIDPRODUCTO AS CIDPRODU01, M5.CCODIGOPRODUCTO AS CODIGO, M5.CNOMBREPRODUCTO AS NOMBRE, M16.CEXISTENCIAMINBASE AS CEXISTEN01, M16.CEXISTENCIAMAXBASE AS CEXISTEN02, M16.CIDALMACEN, M3.CCODIGOALMACEN AS CCODIGOA01, M3.CNOMBREALMACEN AS CNOMBREA01 ", " admProductos M5 INNER JOIN admMaximosMinimos M16 ON M5.CIDPRODUCTO=M16.CIDPRODUCTO INNER JOIN admAlmacenes M3 ON M3.CIDALMACEN=M16.CIDALMACEN ", "", 0).Tables(0)
            Else
                AProd = IDDTS.DevuelveDTS(" M5.CIDPRODU01, M5.CCODIGOP01 AS CODIGO, M5.CNOMBREP01 AS NOMBRE, M16.CEXISTEN01, M16.CEXISTEN02, M16.CIDALMACEN, M3.CCODIGOA01, M3.CNOMBREA01 ", " MGW10005 M5 INNER JOIN  MGW10016 M16  ON M5.CIDPRODU01=M16.CIDPRODU01 INNER JOIN MGW10003 M3 ON M3.CIDALMACEN=M16.CIDALMACEN ", "", 0).Tables(0)
            End If
        Catch ex As Exception
            AProd = Nothing
            MessageBox.Show(ex.Message)
        End Try
        
    End Sub

    ''' <summary>
    ''' This runs on the UI thread, so it may touch controls. If DoWork failed on this run,
    ''' AProd is Nothing and the next line throws into the Catch.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            cadenas = ""
            Dim contador As Integer = 0
            Dim contadorM As Integer = 0
            Dim INEmail As Integer = 1
            Dim OUTEmail As Integer = -1
            Dim NOEmail As Integer = 0
            Dim ERREmail As Integer = -3
            Dim MRes As New Integer
            ' Each array has one more row than AProd, so it can hold a row for every product even
            ' if all of them land in the same list.
            Dim mProds(AProd.Rows.Count, 4) As String
            Dim mProdsM(AProd.Rows.Count, 4) As String
            If AProd.Rows.Count > 0 Then
                For i As Integer = 0 To AProd.Rows.Count - 1
                    IDProd = AProd.Rows(i).Item(0).ToString
                    IDAlmacen = AProd.Rows(i).Item(5).ToString
                    ' Current stock of this product, limited to this warehouse by the filter
                    ' string.
                    PExcistenias = FTK.ExistenciasAdmin(IDProd, "cidalmacen=" & IDAlmacen)

                    ' The filter matches only the row of this product for IDAlmacen. CEXISTEN01
                    ' acts as the minimum here and CEXISTEN02 as the maximum.
                    FRows = AProd.[Select]("cidprodu01=" & IDProd & " AND cidalmacen=" & IDAlmacen & " AND cexisten01>" & PExcistenias)
                    ' The maximum test runs only when the minimum test finds nothing, so each row
                    ' goes to exactly one outcome. With min 10 and max 50, a stock of 7 goes to
                    ' mProds, 60 goes to mProdsM, and 30 goes to cadenas.
                    If FRows.Count = 0 Then
                        FrowsM = AProd.[Select]("cidprodu01=" & IDProd & " AND cidalmacen=" & IDAlmacen & " AND cexisten02<" & PExcistenias)
                    End If

                    If FRows.Count > 0 Then
                        mProds(contador, 0) = AProd.Rows(i).Item("cidprodu01").ToString.Trim
                        mProds(contador, 1) = AProd.Rows(i).Item("CODIGO").ToString.Trim
                        mProds(contador, 2) = AProd.Rows(i).Item("NOMBRE").ToString.Trim
                        ' Two decimals, a leading zero, parentheses for negatives and group
                        ' separators, so 1234.5 becomes 1,234.50.
                        mProds(contador, 3) = FormatNumber(PExcistenias, 2, TriState.True, TriState.True, TriState.True)
                        contador += 1

                    Else


                        If FrowsM.Count > 0 Then
                            mProdsM(contadorM, 0) = AProd.Rows(i).Item("cidprodu01").ToString.Trim
                            mProdsM(contadorM, 1) = AProd.Rows(i).Item("CODIGO").ToString.Trim
                            mProdsM(contadorM, 2) = AProd.Rows(i).Item("NOMBRE").ToString.Trim
                            mProdsM(contadorM, 3) = FormatNumber(PExcistenias, 2, TriState.True, TriState.True, TriState.True)
                            contadorM += 1

                        Else
                            If FRows.Count = 0 And FrowsM.Count = 0 Then
                                ' Each in-range product ID is added with a trailing comma, as in
                                ' "12,15,". The field is cleared at the start of each check, so it
                                ' holds only this check's products.
                                cadenas += AProd.Rows(i).Item("cidprodu01").ToString.Trim & ","
                            End If
                        End If
                    End If
                Next
                ' Mail goes out only when at least one product is out of range and MEnviado is
                ' False, which compares equal to 0.
                If contador > 0 Or contadorM > 0 Then
                    If My.Settings.MEnviado = 0 Then
                        ttMensaje.ShowAlways = True
                        ttMensaje.Show("Se encontraron productos con Maximos y Minimos en almacenes", picMensajes)
                        If contador > 0 Then
                            ' Each line reads code, name, then stock after two spaces, and ends
                            ' with vbCr.
                            For x As Integer = 0 To contador
                                DatosProd = DatosProd & mProds(x, 1) & " " & mProds(x, 2) & "  " & mProds(x, 3) & vbCr
                            Next
                            ' The first argument picks the minimum (1) or maximum (2) message, and
                            ' the returned code is passed to outlookMen.
                            MRes = OFCE.EnvioCorreoElectronico(1, "Productos con Minimos de existencias" & vbCr & DatosProd, "")
                            outlookMen(MRes)
                            DatosProd = ""
                        End If
                        If contadorM > 0 Then
                            For x As Integer = 0 To contadorM
                                DatosProd = DatosProd & mProdsM(x, 1) & " " & mProdsM(x, 2) & "  " & mProdsM(x, 3) & vbCr
                            Next
                            MRes = OFCE.EnvioCorreoElectronico(2, "Productos con Maximos de existencias" & vbCr & DatosProd, "")
                            outlookMen(MRes)
                            DatosProd = ""
                        End If
                        ' The link turns active and blue once mail has been attempted for this
                        ' run.
                        lblver.Enabled = True
                        lblver.ForeColor = Color.Blue
                    Else
                        ' With MEnviado already set, nothing is sent and the link is shown
                        ' disabled in red.
                        lblver.Enabled = False
                        lblver.ForeColor = Color.Red
                    End If
                Else
                    lblver.Enabled = False
                    lblver.ForeColor = Color.Red
                End If

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub outlookMen(val As Integer)
        Try
            ' Only codes 3, 4 and 5 change anything; any other code leaves the settings and the
            ' tooltip as they were.
            Select Case val
                Case 3
                    ttMensaje.ToolTipIcon = Windows.Forms.ToolTipIcon.Info
                    ttMensaje.Show("Se envio correctamente el mensaje", picMensajes)
                    ' Only a successful send records Ufecha and shows it in Label6, the value Load
                    ' shows again on the next start.
                    My.Settings.Ufecha = Date.Now
                    My.Settings.MEnviado = True
                    My.Settings.Save()
                    Label6.Text = My.Settings.Ufecha
                    DatosProd = ""
                Case 4
                    ttMensaje.ToolTipIcon = Windows.Forms.ToolTipIcon.Error
                    ttMensaje.Show("Error durante el envío del mensaje, la operación solicitada no se realizará", picMensajes)
                    My.Settings.MEnviado = False
                    My.Settings.Save()
                    DatosProd = ""
                Case 5
                    ttMensaje.ToolTipIcon = Windows.Forms.ToolTipIcon.Warning
                    ttMensaje.Show("La operación solicitada no se realizará, no tiene instalado MS Outlook", picMensajes)
                    My.Settings.MEnviado = 2
                    My.Settings.Save()
                    DatosProd = ""
            End Select
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub picMensajes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMensajes.Click
        Try
            ' The tooltip was shown with ShowAlways, so clicking the icon is the way to dismiss
            ' it.
            ttMensaje.Hide(picMensajes)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub lblver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblver.Click
        Try
            ' Hands over the in-range IDs from the last completed check, which is an empty string
            ' if none were in range, before showing the report modally.
            FrmRpAlm01.MINMAX = cadenas
            FrmRpAlm01.ShowDialog()
            lblver.Enabled = True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub NudTiempo_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NudTiempo.ValueChanged
        Try
            ' Each change is saved so Load can restore it; a value of 0 is saved, but Load leaves
            ' the designer default in place for it.
            My.Settings.TIMEB = NudTiempo.Value
            My.Settings.Save()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
