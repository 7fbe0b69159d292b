Imports Excel = Microsoft.Office.Interop.Excel
Imports System.Net.Mail

''' <summary>
''' Automatización de Office: exporta un DataGridView a un libro de Excel y envía correos
''' electrónicos por SMTP con la configuración del usuario (tbl00001tk).
''' </summary>
Public Class ClsAutomatizacionOffice

    ' Resultados de ExportarGridAExcel
    Public Const EXPORTO As Integer = 0
    Public Const ERROREXPORTAR As Integer = 1
    Public Const NOHAYEXCEL As Integer = 2

    ' Resultados de EnvioCorreoElectronico
    Public Const CORREOENVIADO As Integer = 0
    Public Const ERRORCORREO As Integer = 1
    Public Const SINCORREO As Integer = 2

    Private sRutaArchivo As String = ""

    ''' <summary>Archivo del último libro exportado ("" si no hubo).</summary>
    Public ReadOnly Property RutaArchivo() As String
        Get
            Return sRutaArchivo
        End Get
    End Property

    ''' <summary>
    ''' Exporta las columnas visibles del grid: título, subtítulo, encabezados, renglones y pie.
    ''' En subtítulo y pie, vbCrLf pasa al siguiente renglón y Chr(9) a la siguiente columna.
    ''' agrupar es una lista de encabezados separados por comas ("Molde,Máquina"): cuando su valor
    ''' cambia se escribe un renglón de grupo antes del detalle.
    ''' </summary>
    Public Function ExportarGridAExcel(ByVal grid As DataGridView, ByVal titulo As String, ByVal agrupar As String, ByVal subtitulo As String, ByVal pie As String) As Integer
        Dim xlApp As Excel.Application
        Try
            xlApp = CreaExcel()
        Catch ex As Exception
            Return NOHAYEXCEL
        End Try

        Try
            Dim xlLibro As Excel.Workbook = xlApp.Workbooks.Add
            Dim xlHoja As Excel.Worksheet = CType(xlLibro.Worksheets(1), Excel.Worksheet)

            Dim columnas As New List(Of DataGridViewColumn)
            For Each col As DataGridViewColumn In grid.Columns
                If col.Visible Then columnas.Add(col)
            Next
            columnas.Sort(Function(a, b) a.DisplayIndex.CompareTo(b.DisplayIndex))
            Dim nCol As Integer = Math.Max(columnas.Count, 1)

            Dim grupos As New List(Of DataGridViewColumn)
            If Trim(agrupar) <> "" Then
                For Each sNombre As String In agrupar.Split(","c)
                    For Each col As DataGridViewColumn In columnas
                        If Trim(col.HeaderText) = Trim(sNombre) Then grupos.Add(col)
                    Next
                Next
            End If

            Dim ren As Integer = 1
            xlHoja.Cells(ren, 1) = titulo
            With xlHoja.Range(xlHoja.Cells(ren, 1), xlHoja.Cells(ren, nCol))
                .MergeCells = True
                .Font.Bold = True
                .Font.Size = 14
                .HorizontalAlignment = Excel.Constants.xlCenter
            End With
            ren += 1
            ren = EscribeTexto(xlHoja, ren, subtitulo)
            ren += 1

            Dim renEncabezado As Integer = ren
            For i As Integer = 0 To columnas.Count - 1
                xlHoja.Cells(ren, i + 1).NumberFormat = "@"
                xlHoja.Cells(ren, i + 1) = columnas(i).HeaderText
            Next
            With xlHoja.Range(xlHoja.Cells(ren, 1), xlHoja.Cells(ren, nCol))
                .Font.Bold = True
                .Interior.Color = RGB(217, 217, 217)
                .HorizontalAlignment = Excel.Constants.xlCenter
            End With

            Dim sGrupoAnterior As String = Nothing
            For Each renglon As DataGridViewRow In grid.Rows
                If renglon.IsNewRow Or Not renglon.Visible Then Continue For
                If grupos.Count > 0 Then
                    Dim sGrupo As String = ""
                    For Each col As DataGridViewColumn In grupos
                        sGrupo &= col.HeaderText & ": " & Convert.ToString(renglon.Cells(col.Index).Value) & "   "
                    Next
                    If sGrupo <> sGrupoAnterior Then
                        ren += 1
                        xlHoja.Cells(ren, 1).NumberFormat = "@"
                        xlHoja.Cells(ren, 1) = Trim(sGrupo)
                        xlHoja.Range(xlHoja.Cells(ren, 1), xlHoja.Cells(ren, nCol)).Font.Bold = True
                        sGrupoAnterior = sGrupo
                    End If
                End If
                ren += 1
                For i As Integer = 0 To columnas.Count - 1
                    Dim valor As Object = renglon.Cells(columnas(i).Index).Value
                    If TypeOf valor Is Image Or TypeOf valor Is Byte() Then valor = Nothing
                    xlHoja.Cells(ren, i + 1) = valor
                Next
            Next
            xlHoja.Range(xlHoja.Cells(renEncabezado, 1), xlHoja.Cells(ren, nCol)).BorderAround(, Excel.XlBorderWeight.xlThin)

            ren += 2
            EscribeTexto(xlHoja, ren, pie)
            xlHoja.Columns.AutoFit()

            ' Muestra el libro: fuera de Excel queda guardado y se abre con el programa del sistema.
            xlApp.Visible = True
            sRutaArchivo = xlLibro.FullName
            Return EXPORTO
        Catch ex As Exception
            Return ERROREXPORTAR
        End Try
    End Function

    ' Se crea aparte para que la falta de la biblioteca de Excel se atrape como NOHAYEXCEL.
    <System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
    Private Function CreaExcel() As Excel.Application
        Return New Excel.Application
    End Function

    ' Escribe texto a partir del renglón ren; devuelve el último renglón escrito.
    Private Function EscribeTexto(ByVal xlHoja As Excel.Worksheet, ByVal ren As Integer, ByVal texto As String) As Integer
        If texto Is Nothing OrElse texto.Trim = "" Then Return ren - 1
        Dim lineas() As String = texto.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(vbLf(0))
        For Each linea As String In lineas
            Dim partes() As String = linea.Split(vbTab(0))
            Dim col As Integer = 1
            For Each parte As String In partes
                If parte <> "" Then
                    xlHoja.Cells(ren, col).NumberFormat = "@"
                    xlHoja.Cells(ren, col) = parte
                End If
                col += 1
            Next
            ren += 1
        Next
        Return ren - 1
    End Function

    ''' <summary>
    ''' Envía un correo por SMTP con el servidor, puerto, seguridad, correo y contraseña del usuario
    ''' actual (tbl00001tk). destino puede ser:
    ''' un número de operación: los destinatarios (para_to, para_cc, para_bcc) y el asunto, cuerpo y
    ''' firma salen de tbl00002tk/tbl00003tk; una dirección de correo; o un texto, que se usa como
    ''' asunto y se envía al correo del propio usuario.
    ''' Devuelve CORREOENVIADO (0), ERRORCORREO (1) o SINCORREO (2, el usuario no tiene SMTP).
    ''' </summary>
    Public Function EnvioCorreoElectronico(ByVal destino As Object, ByVal cuerpo As String, ByVal referencia As String) As Integer
        Try
            Dim dtUsuario As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT email, clavec, servsmtp, puerto, seguridad FROM tbl00001tk WHERE iduser = @p0", FrmPrincipal.Usuario)
            If dtUsuario.Rows.Count = 0 Then Return SINCORREO
            Dim usuario As DataRow = dtUsuario.Rows(0)
            Dim sServidor As String = Trim(Convert.ToString(usuario("servsmtp")))
            Dim sCorreo As String = Trim(Convert.ToString(usuario("email")))
            If sServidor = "" Or sCorreo = "" Then Return SINCORREO

            Dim mensaje As New MailMessage()
            mensaje.From = New MailAddress(sCorreo)
            Dim sDestino As String = Trim(Convert.ToString(destino))
            Dim sAsunto As String = Trim(referencia)
            Dim sCuerpo As String = cuerpo

            If IsNumeric(sDestino) And sDestino.IndexOf("@") < 0 Then
                Dim iOperacion As Integer = CInt(sDestino)
                Dim dtListas As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT para_to, para_cc, para_bcc FROM tbl00002tk WHERE operacion = @p0 AND subopera = 1", iOperacion)
                If dtListas.Rows.Count > 0 Then
                    AgregaUsuarios(mensaje.To, dtListas.Rows(0)("para_to"))
                    AgregaUsuarios(mensaje.CC, dtListas.Rows(0)("para_cc"))
                    AgregaUsuarios(mensaje.Bcc, dtListas.Rows(0)("para_bcc"))
                End If
                Dim dtTexto As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT asunto, cuerpo, firma FROM tbl00003tk WHERE operacion = @p0 AND subopera = 1", iOperacion)
                If dtTexto.Rows.Count > 0 Then
                    Dim sAsuntoOp As String = Trim(Convert.ToString(dtTexto.Rows(0)("asunto")))
                    If sAsuntoOp <> "" Then sAsunto = Trim(sAsuntoOp & " " & sAsunto)
                    Dim sCuerpoOp As String = Trim(Convert.ToString(dtTexto.Rows(0)("cuerpo")))
                    If sCuerpoOp <> "" Then sCuerpo = sCuerpoOp & vbCrLf & sCuerpo
                    Dim sFirma As String = Trim(Convert.ToString(dtTexto.Rows(0)("firma")))
                    If sFirma <> "" Then sCuerpo = sCuerpo & vbCrLf & vbCrLf & sFirma
                End If
            ElseIf sDestino.IndexOf("@") >= 0 Then
                For Each sDir As String In sDestino.Split(New Char() {","c, ";"c}, StringSplitOptions.RemoveEmptyEntries)
                    mensaje.To.Add(Trim(sDir))
                Next
            Else
                sAsunto = Trim(sDestino & " " & sAsunto)
                mensaje.To.Add(sCorreo)
            End If

            If mensaje.To.Count + mensaje.CC.Count + mensaje.Bcc.Count = 0 Then Return ERRORCORREO

            mensaje.Subject = sAsunto
            mensaje.Body = sCuerpo

            Dim iPuerto As Integer = 25
            If IsNumeric(usuario("puerto")) AndAlso CInt(usuario("puerto")) > 0 Then iPuerto = CInt(usuario("puerto"))
            Using cliente As New SmtpClient(sServidor, iPuerto)
                cliente.EnableSsl = EsVerdadero(usuario("seguridad"))
                Dim sClave As String = Convert.ToString(usuario("clavec"))
                If Trim(sClave) <> "" Then cliente.Credentials = New System.Net.NetworkCredential(sCorreo, sClave)
                cliente.Send(mensaje)
            End Using
            Return CORREOENVIADO
        Catch ex As Exception
            Return ERRORCORREO
        End Try
    End Function

    ' Agrega los correos de los usuarios de una lista de iduser separados por comas ("1,5,7").
    Private Sub AgregaUsuarios(ByVal lista As MailAddressCollection, ByVal ids As Object)
        For Each sId As String In Convert.ToString(ids).Split(","c)
            If IsNumeric(Trim(sId)) Then
                Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT email FROM tbl00001tk WHERE iduser = @p0", CInt(Trim(sId)))
                If dt.Rows.Count > 0 AndAlso Trim(Convert.ToString(dt.Rows(0)("email"))) <> "" Then
                    lista.Add(Trim(Convert.ToString(dt.Rows(0)("email"))))
                End If
            End If
        Next
    End Sub

    Private Function EsVerdadero(ByVal valor As Object) As Boolean
        If valor Is Nothing OrElse IsDBNull(valor) Then Return False
        If TypeOf valor Is Boolean Then Return CBool(valor)
        Dim s As String = Trim(Convert.ToString(valor)).ToUpper
        Return s = "1" Or s = "TRUE" Or s = ".T." Or s = "T"
    End Function


End Class
