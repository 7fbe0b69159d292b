' Recalculates the start and end dates and shifts of production order rows held in a DataTable,
' then checks those rows against their parent and child records in PLANEA_PRODUCCION. Act_Fechas
' walks the rows in table order. It asks Verifica_Tiempos for each row's end as a "date|shift"
' string and copies that end into the next row's start, so the row order is the schedule order.
' Queries are written in one of two SQL dialects, chosen by OdbConnection.sTipoSistema, and
' TextoVfp quotes text for the first dialect. Option Compare Text makes the string comparisons
' here ignore case, including the RevisadoT tests.
Option Compare Text

Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Net.Http.Headers
Imports System.Security.Cryptography

Partial Public Class ClsFuncionesTK

#Region "Ordenes"

    ''' <summary>
    ''' Two passes over the rows. The first recalculates every row whose RevisadoT is not "SI" and
    ''' chains each end into the next row's start. The second checks the rows marked "NO" when the
    ''' call began against parent and child rows in PLANEA_PRODUCCION. The return value is
    ''' bbandera_P, set to 3 or 4 when the user answers No; a later No overwrites an earlier one.
    ''' </summary>
    Function Act_Fechas(ByRef bbandera_P As Byte, ByVal ORDENMOV As DataTable)
        Dim Id_E As Integer
        Dim TRelTmp As DataTable
        Dim con As Integer
        Dim dtTemp As DataTable
        Dim dtTemp2 As DataTable
        Dim respuesta As DialogResult
        'Actualizamos las fechas y tiempos de cada componente provenientes del tiempo del nodo hijo y del expan en MRP
        Id_E = ORDENMOV.Rows.Count - 1
        ' This list is taken before the first pass, because that pass sets RevisadoT to "SI". The
        ' second pass checks only the rows that were "NO" on entry. A row with any other value
        ' except "SI" is recalculated but not checked.
        Dim noRevisados As List(Of DataRow) = ORDENMOV.Rows.Cast(Of DataRow).Where(Function(r) r("RevisadoT") = "NO").ToList()
        If ORDENMOV.Rows.Count >= 1 Then
            ' Each recalculated row overwrites the next row's start. A change in an early row
            ' therefore carries down through the following unreviewed rows.
            For con = 0 To ORDENMOV.Rows.Count - 1 'Code Analyzer Deshabilitar
                If ORDENMOV.Rows(con)("RevisadoT") <> "SI" Then
                    Dim f_inicial, f_Inicial_A As Date
                    Dim d_FechaInicial_NodoB As String
                    Dim iNumero_Dia, iNumero_Dia_A, i_Inicio As Integer
                    Dim Turno_ex As Integer
                    Dim tot, nodo, orden, oper As String
                    Dim bandera, iMin_Faltante, iFaltanteA, iSuma_DspA, iSegmento_Inicial As Integer
                    Dim fech As Date
                    Dim fch As Date
                    Dim dispo As Double
                    Dim shora1 As String
                    Dim found As Boolean
                    Dim bNoLaboral As Boolean
                    Dim IdTurno As Integer
                    Dim Maquina As String
                    Dim dDurHoras As Double
                    Dim dHorasExtras As Double
                    ' The _A copies of the start date and shift get the same adjustments as
                    ' f_inicial and iNumero_Dia. They are not passed to Verifica_Tiempos, and they
                    ' are what gets stored as the row's start.
                    f_inicial = ORDENMOV.Rows(con)("Fecha_Ini")
                    iNumero_Dia = ORDENMOV.Rows(con)("Turno_Ini")
                    f_Inicial_A = ORDENMOV.Rows(con)("Fecha_Ini")
                    iNumero_Dia_A = ORDENMOV.Rows(con)("Turno_Ini")
                    iFaltanteA = ORDENMOV.Rows(con)("Dias")
                    iSuma_DspA = ORDENMOV.Rows(con)("Turnos")
                    Turno_ex = ORDENMOV.Rows(con)("Turno_ex")
                    iMin_Faltante = 0
                    iSegmento_Inicial = 0
                    bNoLaboral = ORDENMOV.Rows(con)("BNoLaboral")
                    IdTurno = ORDENMOV.Rows(con)("IdTurno")
                    Maquina = Trim(ORDENMOV.Rows(con)("Maquina"))
                    dDurHoras = ORDENMOV.Rows(con)("DurHoras")
                    dHorasExtras = ORDENMOV.Rows(con)("Horas_ext")
                    dDurHoras += dHorasExtras

                    ' Turnos is the number of shifts per day. With Turnos = 3, a start in shift 3
                    ' moves to shift 1 of the next day, while shift 1 becomes shift 2 on the same
                    ' day. The ToShortDateString round trip drops the time of day.
                    If iNumero_Dia = iSuma_DspA Then
                        f_inicial = f_inicial.AddDays(1).ToShortDateString
                        iNumero_Dia = 1
                        f_Inicial_A = f_Inicial_A.AddDays(1).ToShortDateString
                        iNumero_Dia_A = 1
                    Else
                        iNumero_Dia = iNumero_Dia + 1
                        iNumero_Dia_A = iNumero_Dia_A + 1
                    End If

                    'Dependiendo del turno que se encuentre el registro se inicializa el calculo 
                    If Turno_ex > 1 Then
                        iFaltanteA = iFaltanteA + 1
                        If DateAndTime.Weekday(f_inicial) = iFaltanteA Then
                            If iNumero_Dia > Turno_ex Then
                                iNumero_Dia = 1
                                f_inicial = f_inicial.AddDays(1).ToShortDateString
                                iNumero_Dia_A = 1
                                f_Inicial_A = f_Inicial_A.AddDays(1).ToShortDateString
                            End If
                        End If
                    End If


                    ' Weekday counts Sunday as 1. The For bound is fixed at the starting weekday,
                    ' but the test rereads the weekday after each added day. Example: with Dias 5
                    ' and a Friday start (6), ik 5 moves the date to Saturday (7), ik 6 moves it
                    ' to Sunday (1), and ik 7 does nothing.
                    If (DateAndTime.Weekday(f_inicial)) > iFaltanteA Then
                        For ik = iFaltanteA To DateAndTime.Weekday(f_inicial)
                            If ik < DateAndTime.Weekday(f_inicial) Then
                                f_inicial = f_inicial.AddDays(1).ToShortDateString
                                f_Inicial_A = f_Inicial_A.AddDays(1).ToShortDateString
                            End If
                        Next
                    End If

                    'Aqui manda a llamar la funcion Verifica Tiempos para los componentes encontrados en los estatus Timpo Hombre de los nodos.
                    d_FechaInicial_NodoB = Verifica_Tiempos(f_inicial, iNumero_Dia, iFaltanteA, iSuma_DspA, Turno_ex, iSegmento_Inicial, bNoLaboral, IdTurno, Maquina, dDurHoras, "", 0)
                    ' Both parts of the result are converted implicitly to Date and Integer. A
                    ' result without "|", or with parts that cannot be parsed, throws here.
                    Dim words() As String = d_FechaInicial_NodoB.Split("|")
                    Dim fec As Date = words(0)
                    Dim turno As Integer = words(1)
                    'Para guardar estos datos en el dataTable 
                    ORDENMOV.Rows(con)("Fecha_Ini") = f_Inicial_A
                    ORDENMOV.Rows(con)("Turno_Ini") = iNumero_Dia_A
                    ORDENMOV.Rows(con)("Fecha_Fin") = fec
                    ORDENMOV.Rows(con)("Turno_Fin") = turno
                    ORDENMOV.Rows(con)("RevisadoT") = "SI"
                    'Actualización en el Expander
                    If con < Id_E Then
                        ORDENMOV.Rows(con + 1)("Fecha_Ini") = fec
                        ORDENMOV.Rows(con + 1)("Turno_Ini") = turno
                    End If

                End If
            Next
        End If




        If ORDENMOV.Rows.Count >= 1 Then
            For con = 0 To ORDENMOV.Rows.Count - 1 'Code Analyzer Deshabilitar
                ' Contains compares DataRow references, so this match depends on the same row
                ' objects staying in the table between passes.
                If noRevisados.Contains(ORDENMOV.Rows(con)) Then
                    Dim d_FechaInicialA_NodoB As Date
                    Dim tot, nodo, ocomP01 As String
                    Dim orden As Long
                    Dim oper As String
                    Dim serie As Integer
                    Dim fech As Date
                    'Tomamos los datos del Nodo Hijo que se encuentran en el dataTable 
                    nodo = ORDENMOV.Rows(con)("Padre")
                    tot = ORDENMOV.Rows(con)("Codigo")
                    orden = ORDENMOV.Rows(con)("Orden")
                    oper = Trim(ORDENMOV.Rows(con)("Folio"))
                    serie = ORDENMOV.Rows(con)("Serie")
                    fech = ORDENMOV.Rows(con)("Fecha_Ini")
                    ocomP01 = Trim(ORDENMOV.Rows(con)("CCodigoP01"))
                    ' A row whose Padre is "0" has no parent and skips both checks.
                    If nodo <> "0" Then

                        'Obtenemos todos los registros donde el finicio sea menor que el codigo------------)
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            TRelTmp = ICLSdevuelveDts.DevuelveDTS("IDPRODU01, FINICIAL", "PLANEA_PRODUCCION", " WHERE ORDEN=" & orden & " AND FOLIO=" & TextoVfp(oper) & " AND SERIE=" & serie & " AND CODIGO=" & TextoVfp(nodo) & " AND (FINICIAL<=" & fech.ToString("{^yyyy/MM/dd HH:mm:ss}") & " AND FINICIAL!={})").Tables(0)
                        Else
                            TRelTmp = ICLSdevuelveDts.DevuelveDTS("IDPRODU01, FINICIAL", "PLANEA_PRODUCCION", " WHERE ORDEN=" & orden & " AND FOLIO='" & oper.Replace("'", "''") & "' AND SERIE=" & serie & " AND CODIGO='" & nodo.Replace("'", "''") & "' AND (FINICIAL<='" & fech.ToString("yyyy/MM/dd HH:mm:ss") & "' AND FINICIAL IS NOT NULL)").Tables(0)
                        End If

                        ' When no parent qualifies, the warning is shown once for every row in the
                        ' table. Yes moves on to the next repeat. No sets the flag to 3, and the
                        ' repeats still continue. The default button is Yes.
                        If TRelTmp.Rows.Count < 1 Then
                            For con2 = 0 To ORDENMOV.Rows.Count - 1
                                ' This reads row con, not con2, so every repeat shows the same
                                ' date.
                                d_FechaInicialA_NodoB = ORDENMOV.Rows(con)("Fecha_Ini")
                                respuesta = MessageBox.Show("La Orden: " & Trim(orden) & oper & " Serie: " & serie &
                                   " Inicia en la Fecha: " & fech.ToString("dd/MM/yyyy") & vbCr & " La fecha del padre del Componente " & ocomP01 & " es menor: " & d_FechaInicialA_NodoB.ToString("dd/MM/yyyy") & vbCr &
                                   " ¿ Desea Continuar ? ", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information,
                                   MessageBoxDefaultButton.Button1)
                                If (respuesta = vbYes) Then
                                    Continue For
                                Else
                                    bbandera_P = 3
                                End If
                            Next
                        End If

                        'Obtenemos todos los registros donde el finicio sea menor que el codigo-------------)

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            TRelTmp = ICLSdevuelveDts.DevuelveDTS("IDPRODU01, FINICIAL", "PLANEA_PRODUCCION", " WHERE ORDEN=" & orden & " AND FOLIO=" & TextoVfp(oper) & " AND SERIE=" & serie & " AND PADRE=" & TextoVfp(tot) & " AND (SECCION=1 OR SECCION=2) AND (FINICIAL<=" & fech.ToString("{^yyyy/MM/dd HH:mm:ss}") & " AND FINICIAL!={})").Tables(0)
                        Else
                            TRelTmp = ICLSdevuelveDts.DevuelveDTS("IDPRODU01, FINICIAL", "PLANEA_PRODUCCION", " WHERE ORDEN=" & orden & " AND FOLIO='" & oper.Replace("'", "''") & "' AND SERIE=" & serie & " AND PADRE='" & tot.Replace("'", "''") & "' AND (SECCION=1 OR SECCION=2) AND (FINICIAL<='" & fech.ToString("yyyy/MM/dd HH:mm:ss") & "' AND FINICIAL IS NOT NULL)").Tables(0)
                        End If

                        ' This behaves like the parent warning, but No sets the flag to 4 and the
                        ' default button is No.
                        If TRelTmp.Rows.Count < 1 Then
                            For con2 = 0 To ORDENMOV.Rows.Count - 1
                                d_FechaInicialA_NodoB = ORDENMOV.Rows(con)("Fecha_Ini")
                                respuesta = MessageBox.Show("En la Orden: " & Trim(orden) & oper & " Serie: " & serie & " La fecha del hijo del Componente " & ocomP01 & " es mayor: " & d_FechaInicialA_NodoB.ToString("dd/MM/yyyy") & vbCr & " ¿ Desea Continuar ? ", "Atención", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2)
                                If (respuesta = vbYes) Then
                                    Continue For
                                Else
                                    bbandera_P = 4
                                End If
                            Next
                        End If
                    End If
                End If
            Next
        End If
        ' The flag is returned unchanged unless some warning was answered No. With no As clause
        ' the result is an Object, and the caller also sees the flag through ByRef.
        Act_Fechas = bbandera_P
    End Function

    ''' <summary>
    ''' Returns the days since January 1 of the date's year plus the fraction of the day reached by
    ''' the shift. Example: 2 February in shift 1 of 3 gives 32 + 0.333. FormatNumber rounds this to
    ''' two decimals, giving 32.33, which is converted back to Double. The ByRef arguments are not
    ''' changed.
    ''' </summary>
    Function No_Dias(ByRef FechaInicialP As Date, ByRef iTurno_InicialB As Integer, ByRef iTurno_T As Integer) As Double

        Dim dias As String
        Dim dFechaInicioA As String
        Dim dSumaDias_A As Double
        Dim shora2 As String

        dias = DateAndTime.Year(FechaInicialP)
        ' "01/01/" reads the same whether the culture puts the day or the month first.
        dFechaInicioA = "01/01/" & dias

        dSumaDias_A = FormatNumber((DateAndTime.DateDiff("d", dFechaInicioA, FechaInicialP) + (iTurno_InicialB / iTurno_T)))

        No_Dias = dSumaDias_A

    End Function
#End Region

    ''' <summary>
    ''' Returns Nothing for a Nothing image. Otherwise the image is saved in its own RawFormat and
    ''' the stream's buffer is returned.
    ''' </summary>
    Public Function ImageToByte(ByVal pImagen As Image) As Byte()
        Dim bytes As Byte() = Nothing
        If Not (IsNothing(pImagen)) Then
            Dim ms As New System.IO.MemoryStream()
            pImagen.Save(ms, pImagen.RawFormat)
            bytes = ms.GetBuffer()
            ms.Close()
        End If
        ImageToByte = bytes
    End Function

    ''' <summary>
    ''' Wraps the value in apostrophes for query text and splits out each embedded apostrophe as
    ''' CHR(39), so it's becomes 'it'+CHR(39)+'s'. Nothing becomes ''.
    ''' </summary>
    Private Shared Function TextoVfp(ByVal valor As String) As String
        If valor Is Nothing Then valor = ""
        Return "'" & valor.Replace("'", "'+CHR(39)+'") & "'"
    End Function

End Class
