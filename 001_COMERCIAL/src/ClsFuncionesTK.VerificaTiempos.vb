Imports System.Collections.Generic

Partial Public Class ClsFuncionesTK

#Region "Verifica Tiempos"
    ''' <summary>
    ''' Calendario de un ciclo de trabajo (tblturnos): días completos de la semana contados desde el
    ''' lunes (5 = lunes a viernes), turnos por día, turnos del día adicional (el que sigue a los
    ''' completos, 0 = no hay), horas de cada turno (Horat1..Horat24) y los turnos no laborables de
    ''' dias_no_laborales.
    ''' </summary>
    Private Class CalendarioTurnos
        Public DiasCompletos As Integer
        Public TurnosDia As Integer
        Public TurnosAdicionales As Integer
        Public HorasTurno(24) As Double
        Public NoLaborables As New HashSet(Of String)

        Public Shared Function Llave(ByVal fecha As Date, ByVal turno As Integer) As String
            Return fecha.ToString("yyyyMMdd") & "|" & turno
        End Function

        ''' <summary>Un turno trabaja si el día de la semana lo tiene y no está marcado como no laborable.</summary>
        Public Function EsLaborable(ByVal fecha As Date, ByVal turno As Integer) As Boolean
            Dim iDia As Integer = Weekday(fecha, FirstDayOfWeek.Monday)
            Dim iTurnosHoy As Integer = 0
            If iDia <= DiasCompletos Then
                iTurnosHoy = TurnosDia
            ElseIf iDia = DiasCompletos + 1 Then
                iTurnosHoy = Math.Min(TurnosAdicionales, TurnosDia)
            End If
            Return turno <= iTurnosHoy AndAlso Not NoLaborables.Contains(Llave(fecha, turno))
        End Function

        Public Function HayTurnos() As Boolean
            Return TurnosDia > 0 AndAlso (DiasCompletos > 0 OrElse TurnosAdicionales > 0)
        End Function
    End Class

    ''' <summary>
    ''' Lee el ciclo iIdTurno y los turnos no laborables desde dtFechaIni: los de la máquina siempre
    ''' (mantenimiento, paros) y los del ciclo (idtblconce=1) salvo que bNoLaboral pida trabajarlos.
    ''' Una hora de turno vacía o en cero toma la parte igual del día (24 / turnos).
    ''' </summary>
    Private Function LeeCalendario(ByVal iIdTurno As Integer, ByVal iDiasCompletos As Integer, ByVal iTurnosDia As Integer,
                                   ByVal iTurnosAdicionales As Integer, ByVal bNoLaboral As Boolean, ByVal sMaquina As String,
                                   ByVal dtFechaIni As Date) As CalendarioTurnos
        Dim cal As New CalendarioTurnos
        cal.DiasCompletos = Math.Min(Math.Max(iDiasCompletos, 0), 7)
        cal.TurnosDia = Math.Min(Math.Max(iTurnosDia, 0), 24)
        cal.TurnosAdicionales = Math.Max(iTurnosAdicionales, 0)

        Dim dtTurno As DataTable = ConsultaParametros("SELECT * FROM tblturnos WHERE idturno = @p0", iIdTurno)
        For t As Integer = 1 To 24
            Dim dHoras As Double = 0
            If dtTurno.Rows.Count > 0 AndAlso dtTurno.Columns.Contains("Horat" & t) Then
                dHoras = Val(dtTurno.Rows(0)("Horat" & t).ToString.Trim.Replace(",", "."))
            End If
            If dHoras <= 0 And cal.TurnosDia > 0 Then dHoras = 24 / cal.TurnosDia
            cal.HorasTurno(t) = dHoras
        Next

        Dim dtNoLab As DataTable = ConsultaParametros("SELECT fecha, turno, maquina, idtblconce, idtblturno FROM dias_no_laborales WHERE fecha >= @p0",
                                                   dtFechaIni.Date)
        For Each row As DataRow In dtNoLab.Rows
            If IsDBNull(row("fecha")) OrElse IsDBNull(row("turno")) Then Continue For
            Dim bMaquina As Boolean = sMaquina <> "" AndAlso row("maquina").ToString.Trim = sMaquina.Trim
            Dim bCiclo As Boolean = Not bNoLaboral AndAlso Val(row("idtblconce").ToString) = 1 AndAlso
                                    Val(row("idtblturno").ToString) = iIdTurno
            If bMaquina Or bCiclo Then
                cal.NoLaborables.Add(CalendarioTurnos.Llave(CDate(row("fecha")).Date, CInt(row("turno"))))
            End If
        Next
        Return cal
    End Function

    ''' <summary>
    ''' Avanza turno por turno desde (dtFecha, iTurno), saltando los no laborables, hasta cubrir
    ''' dHoras. Deja en dtFecha/iTurno el último turno ocupado y devuelve cuántos turnos laborables
    ''' ocupó. dHorasUsadas son horas ya ocupadas del primer turno. Sin horas pedidas no se mueve.
    ''' </summary>
    Private Function RecorreTurnos(ByVal cal As CalendarioTurnos, ByRef dtFecha As Date, ByRef iTurno As Integer,
                                   ByVal dHoras As Double, ByVal dHorasUsadas As Double) As Integer
        If Not cal.HayTurnos Then
            Throw New ApplicationException("El ciclo de trabajo no tiene días ni turnos laborables.")
        End If
        dtFecha = dtFecha.Date
        If iTurno < 1 Then iTurno = 1
        If iTurno > cal.TurnosDia Then
            iTurno = 1
            dtFecha = dtFecha.AddDays(1)
        End If
        If dHoras <= 0 Then Return 0

        Dim iOcupados As Integer = 0
        Dim dRestante As Double = dHoras
        Dim dtLimite As Date = dtFecha.AddYears(10)
        Do
            If cal.EsLaborable(dtFecha, iTurno) Then
                Dim dDisponible As Double = cal.HorasTurno(iTurno)
                If iOcupados = 0 Then dDisponible = Math.Max(dDisponible - dHorasUsadas, 0)
                iOcupados += 1
                dRestante -= dDisponible
                If dRestante <= 0.000001 Then Exit Do
            End If
            iTurno += 1
            If iTurno > cal.TurnosDia Then
                iTurno = 1
                dtFecha = dtFecha.AddDays(1)
            End If
            If dtFecha > dtLimite Then
                Throw New ApplicationException("No hay turnos laborables suficientes para " & dHoras & " horas.")
            End If
        Loop
        Return iOcupados
    End Function

    ''' <summary>
    ''' Act_Fechas: fin de una orden que empieza en (dtFechaIni, iTurnoIni) y dura dDurHoras.
    ''' iDias llega con el día adicional sumado cuando iTurnoEx > 1 (ese día tiene iTurnoEx turnos).
    ''' iSegmento son horas ya ocupadas del turno inicial. Con sFechaActual (fecha) e iTurnoActual
    ''' no se empieza antes de ese turno. Devuelve "fecha|turno".
    ''' </summary>
    Public Function Verifica_Tiempos(ByVal dtFechaIni As Date, ByVal iTurnoIni As Integer, ByVal iDias As Integer,
                                     ByVal iTurnosDia As Integer, ByVal iTurnoEx As Integer, ByVal iSegmento As Integer,
                                     ByVal bNoLaboral As Boolean, ByVal iIdTurno As Integer, ByVal sMaquina As String,
                                     ByVal dDurHoras As Double, ByVal sFechaActual As String, ByVal iTurnoActual As Integer) As String
        Dim iDiasCompletos As Integer = iDias
        If iTurnoEx > 1 Then iDiasCompletos = iDias - 1
        If IsDate(sFechaActual) Then
            Dim dtActual As Date = CDate(sFechaActual).Date
            If dtActual > dtFechaIni.Date OrElse (dtActual = dtFechaIni.Date AndAlso iTurnoActual > iTurnoIni) Then
                dtFechaIni = dtActual
                iTurnoIni = iTurnoActual
            End If
        End If
        Dim cal As CalendarioTurnos = LeeCalendario(iIdTurno, iDiasCompletos, iTurnosDia, iTurnoEx, bNoLaboral, sMaquina, dtFechaIni)
        Dim dtFecha As Date = dtFechaIni
        Dim iTurno As Integer = iTurnoIni
        RecorreTurnos(cal, dtFecha, iTurno, dDurHoras, iSegmento)
        Return dtFecha.ToShortDateString & "|" & iTurno
    End Function

    ''' <summary>
    ''' FrmPln02: tiempos de una programación. iDSemana ya trae sumado el día adicional cuando sus
    ''' turnos (iTurnoE) son los de un día completo. dPzsHora no entra: dHoras ya la considera.
    ''' Devuelve, separados por Chr(13): 0 fecha del primer turno laborable, 1 y 2 turnos laborables
    ''' ocupados (días = 1 / turnos por día, turnos adicionales = 2 Mod turnos por día),
    ''' 3 fecha final, 4 turno final.
    ''' </summary>
    Public Function Verifica_Tiempos(ByVal dtFechaIni As Date, ByVal iTurnoIni As Integer, ByVal iDSemana As Integer,
                                     ByVal iTurnosDia As Integer, ByVal iTurnoE As Integer, ByVal dPzsHora As Double,
                                     ByVal bNoLaboral As Boolean, ByVal iIdTurno As Integer, ByVal sMaquina As String,
                                     ByVal dHoras As Double) As String
        Dim iAdicionales As Integer = iTurnoE
        If iTurnoE = iTurnosDia Then iAdicionales = 0
        Dim cal As CalendarioTurnos = LeeCalendario(iIdTurno, iDSemana, iTurnosDia, iAdicionales, bNoLaboral, sMaquina, dtFechaIni)

        Dim dtInicio As Date = dtFechaIni
        Dim iTurnoInicio As Integer = iTurnoIni
        RecorreTurnos(cal, dtInicio, iTurnoInicio, 0.000001, 0)
        Dim dtFecha As Date = dtFechaIni
        Dim iTurno As Integer = iTurnoIni
        Dim iOcupados As Integer = RecorreTurnos(cal, dtFecha, iTurno, dHoras, 0)
        Return dtInicio.ToShortDateString & Chr(13) & iOcupados & Chr(13) & iOcupados & Chr(13) &
               dtFecha.ToShortDateString & Chr(13) & iTurno
    End Function

    ''' <summary>
    ''' FrmApt01: horas laborables que le quedan a una orden desde el turno en curso (dtFechaActual,
    ''' iTurnoActual; 0 = ya pasaron los turnos del día) hasta su fin (sFechaFinal, dTurnoFinal), sin
    ''' empezar antes de dtFechaIni. iDiaAdicional distinto de 0 da dTurnosAdicionales al día que
    ''' sigue a los completos. Sin máquina, sólo cuentan los no laborables del ciclo; iHoraInicial
    ''' (hora de entrada del ciclo) no entra: el turno en curso ya la considera.
    ''' </summary>
    Public Function Verifica_Tiempos(ByVal dtFechaIni As Date, ByVal iDiasCompletos As Integer, ByVal iTurnosDia As Integer,
                                     ByVal iHoraInicial As Integer, ByVal iDiaAdicional As Integer, ByVal dTurnosAdicionales As Double,
                                     ByVal bNoLaboral As Boolean, ByVal iIdTurno As Integer, ByVal sFechaFinal As String,
                                     ByVal dTurnoFinal As Double, ByVal dtFechaActual As Date, ByVal iTurnoActual As Integer) As Double
        If Not IsDate(sFechaFinal) Then Return 0
        Dim dtFin As Date = CDate(sFechaFinal).Date
        Dim iTurnoFin As Integer = CInt(dTurnoFinal)

        Dim dtFecha As Date = dtFechaActual.Date
        Dim iTurno As Integer = iTurnoActual
        If iTurno < 1 Then
            dtFecha = dtFecha.AddDays(1)
            iTurno = 1
        End If
        If dtFecha < dtFechaIni.Date Then
            dtFecha = dtFechaIni.Date
            iTurno = 1
        End If

        Dim iAdicionales As Integer = If(iDiaAdicional <> 0, CInt(dTurnosAdicionales), 0)
        Dim cal As CalendarioTurnos = LeeCalendario(iIdTurno, iDiasCompletos, iTurnosDia, iAdicionales, bNoLaboral, "", dtFecha)
        Dim dDisponible As Double = 0
        Do While dtFecha < dtFin OrElse (dtFecha = dtFin AndAlso iTurno <= iTurnoFin)
            If cal.EsLaborable(dtFecha, iTurno) Then dDisponible += cal.HorasTurno(iTurno)
            iTurno += 1
            If iTurno > Math.Max(cal.TurnosDia, 1) Then
                iTurno = 1
                dtFecha = dtFecha.AddDays(1)
            End If
        Loop
        Return dDisponible
    End Function

    ''' <summary>Consulta con parámetros @p0, @p1… por la conexión de la empresa (SQL Server u OleDb).</summary>
    Public Shared Function ConsultaParametros(ByVal sql As String, ByVal ParamArray valores() As Object) As DataTable
        Dim dt As New DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Dim con As OleDb.OleDbConnection = OdbConnection.getConnection
            Dim abrio As Boolean = con.State = ConnectionState.Closed
            If abrio Then con.Open()
            Try
                Using cmd As New OleDb.OleDbCommand(System.Text.RegularExpressions.Regex.Replace(sql, "@p\d+", "?"), con)
                    For i As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("p" & i, valores(i))
                    Next
                    Using adaptador As New OleDb.OleDbDataAdapter(cmd)
                        adaptador.Fill(dt)
                    End Using
                End Using
            Finally
                If abrio Then con.Close()
            End Try
        Else
            Dim con As SqlClient.SqlConnection = OdbConnection.getConnectionSQL
            Dim abrio As Boolean = con.State = ConnectionState.Closed
            If abrio Then con.Open()
            Try
                Using cmd As New SqlClient.SqlCommand(sql, con)
                    For i As Integer = 0 To valores.Length - 1
                        cmd.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                    Using adaptador As New SqlClient.SqlDataAdapter(cmd)
                        adaptador.Fill(dt)
                    End Using
                End Using
            Finally
                If abrio Then con.Close()
            End Try
        End If
        Return dt
    End Function

    ''' <summary>Número de orden de un folio como "6302E01->OP": sus dígitos iniciales ("" si no los tiene).</summary>
    Public Shared Function NumeroDeOrden(ByVal folio As String) As String
        Return System.Text.RegularExpressions.Regex.Match(folio, "^\d+").Value
    End Function
#End Region

End Class
