' Lets the user pick the end operator and the start and end activity and process bounds for the
' report filter from lookup lists, and keeps the date range ordered. Each button handler loads a
' code, description and identifier table through DevuelveDTS and hands it to BuscaF3 with the
' target text box. It then reads the chosen values back from the shared GCodigo and Gidentificador
' fields of FrmGen002_Busquedas, so those reads must come after BuscaF3. The code goes into the
' visible box and the identifier into a paired Id box, and the identifiers are compared to
' validate each range. The shared incidencia field records whether the last check failed.
Partial Public Class FrmRptDsj01
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Sets the end operator of the range and checks it against the start operator.
    ''' </summary>
    Private Sub btnOperarioFin_Click(sender As Object, e As EventArgs) Handles btnOperarioFin.Click
        Dim dts As New DataTable
        Dim Gidentificador As String = Nothing
        Dim GCodigo As String = Nothing

        ' Every lookup aliases its columns to Codigo, Descripcion and Identificador and sorts by
        ' identifier, so BuscaF3 and the read-back get the same shape for each entity.
        dts = iCLSdevuelveDts.DevuelveDTS("distinct codoper as Codigo, nomoper as Descripcion, idoperario as Identificador", "tbloperarios",
                                  "order by idoperario asc", 3).Tables(0)
        ICLSConfiguraControl.BuscaF3(txtOperarioFin, 3, 3, dts)
        ' Both values are trimmed, so a selection of only spaces counts as empty.
        GCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        Gidentificador = Trim(FrmGen002_Busquedas.Gidentificador)

        ' An empty code leaves both boxes and incidencia untouched, so an earlier valid selection
        ' survives a cancelled search.
        If GCodigo <> "" Then
            txtOperarioFin.Text = GCodigo
            txtOperarioFinId.Text = Gidentificador

            ' The range check runs only once the opposite end has a code, and the start box is
            ' tested rather than its Id box.
            If txtOperarioIni.Text <> "" Then
                ' Identifiers are compared, not codes, and an empty Id counts as 0. For example, a
                ' start Id of 12 and an end Id of 7 gives 7 < 12, which is an error. Equal Ids
                ' pass. Non-numeric Id text makes CInt throw.
                If CInt(IIf(txtOperarioFinId.Text <> "", txtOperarioFinId.Text, 0)) < CInt(IIf(txtOperarioIniId.Text <> "", txtOperarioIniId.Text, 0)) Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El operario final no puede ser menor al inicial", 5)
                    ' A nonzero incidencia marks the range as invalid, and the valid branch resets
                    ' it to 0.
                    incidencia = 1
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 4)
                    incidencia = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors the operator handler for the start of the activity range. Here the new value sits on
    ''' the right of the comparison, so choosing a start above the existing end raises the message.
    ''' </summary>
    Private Sub btnActividadIni_Click(sender As Object, e As EventArgs) Handles btnActividadIni.Click
        Dim dts As New DataTable
        Dim Gidentificador As String = Nothing
        Dim GCodigo As String = Nothing

        dts = iCLSdevuelveDts.DevuelveDTS("distinct codactiv as Codigo, nomactiv as Descripcion, idactivid as Identificador", "tblActividades",
                                  "order by idactivid asc", 4).Tables(0)
        ICLSConfiguraControl.BuscaF3(txtActividadIni, 0, 2, dts)
        GCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        Gidentificador = Trim(FrmGen002_Busquedas.Gidentificador)


        If GCodigo <> "" Then
            txtActividadIni.Text = GCodigo
            txtActividadIniId.Text = Gidentificador

            If txtActividadFin.Text <> "" Then
                If CInt(IIf(txtActividadFinId.Text <> "", txtActividadFinId.Text, 0)) < CInt(IIf(txtActividadIniId.Text <> "", txtActividadIniId.Text, 0)) Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "La actividad final no puede ser menor al inicial", 9)
                    incidencia = 1
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 3)
                    incidencia = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' End of the activity range. It uses the same comparison as the start handler, triggered from
    ''' the other side.
    ''' </summary>
    Private Sub btnActividadFin_Click(sender As Object, e As EventArgs) Handles btnActividadFin.Click
        Dim dts As New DataTable
        Dim Gidentificador As String = Nothing
        Dim GCodigo As String = Nothing

        dts = iCLSdevuelveDts.DevuelveDTS("distinct codactiv as Codigo, nomactiv as Descripcion, idactivid as Identificador", "tblActividades",
                                  "order by idactivid asc", 5).Tables(0)
        ICLSConfiguraControl.BuscaF3(txtActividadFin, 5, 4, dts)
        GCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        Gidentificador = Trim(FrmGen002_Busquedas.Gidentificador)


        If GCodigo <> "" Then
            txtActividadFin.Text = GCodigo
            txtActividadFinId.Text = Gidentificador

            If txtActividadIni.Text <> "" Then
                If CInt(IIf(txtActividadFinId.Text <> "", txtActividadFinId.Text, 0)) < CInt(IIf(txtActividadIniId.Text <> "", txtActividadIniId.Text, 0)) Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "La actividad final no puede ser menor al inicial", 5)
                    incidencia = 1
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 4)
                    incidencia = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Start of the process range. Identifiers come from id_pross, and a failed check stores 6 in
    ''' incidencia.
    ''' </summary>
    Private Sub btnProcesoIni_Click(sender As Object, e As EventArgs) Handles btnProcesoIni.Click
        Dim dts As New DataTable
        Dim Gidentificador As String = Nothing
        Dim GCodigo As String = Nothing

        dts = iCLSdevuelveDts.DevuelveDTS("distinct clave as Codigo, nombre as Descripcion, id_pross as Identificador", "procesos",
                                                    "order by id_pross asc", 6).Tables(0)
        ICLSConfiguraControl.BuscaF3(txtProcesoIni, 6, 5, dts)
        GCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        Gidentificador = Trim(FrmGen002_Busquedas.Gidentificador)


        If GCodigo <> "" Then
            txtProcesoIni.Text = GCodigo
            txtProcesoIniId.Text = Gidentificador

            If txtProcesoFin.Text <> "" Then
                If CInt(IIf(txtProcesoFinId.Text <> "", txtProcesoFinId.Text, 0)) < CInt(IIf(txtProcesoIniId.Text <> "", txtProcesoIniId.Text, 0)) Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El proceso final no puede ser menor al inicial", 0)
                    incidencia = 6
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 6)
                    incidencia = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' End of the process range. A failed check stores 3 in incidencia, and any nonzero value still
    ''' means invalid.
    ''' </summary>
    Private Sub btnProcesoFin_Click(sender As Object, e As EventArgs) Handles btnProcesoFin.Click
        Dim dts As New DataTable
        Dim Gidentificador As String = Nothing
        Dim GCodigo As String = Nothing

        dts = iCLSdevuelveDts.DevuelveDTS("distinct clave as Codigo, nombre as Descripcion, id_pross as Identificador", "procesos",
                                          "order by id_pross asc", 4).Tables(0)
        ICLSConfiguraControl.BuscaF3(txtProcesoFin, 7, 6, dts)
        GCodigo = Trim(FrmGen002_Busquedas.GCodigo)
        Gidentificador = Trim(FrmGen002_Busquedas.Gidentificador)


        If GCodigo <> "" Then
            txtProcesoFin.Text = GCodigo
            txtProcesoFinId.Text = Gidentificador

            If txtProcesoIni.Text <> "" Then
                If CInt(IIf(txtProcesoFinId.Text <> "", txtProcesoFinId.Text, 0)) < CInt(IIf(txtProcesoIniId.Text <> "", txtProcesoIniId.Text, 0)) Then
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "El proceso final no puede ser menor al inicial", 6)
                    incidencia = 3
                Else
                    iCLSLlenaControl.Mensaje(LblInfo, PicMsg, "", 4)
                    incidencia = 0
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raising MinDate keeps the end date from preceding the start date. If the end picker's
    ''' current value is earlier, DateTimePicker moves it up to the new minimum.
    ''' </summary>
    Private Sub dtpFechaIni_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaIni.ValueChanged
        dtpFechaFin.MinDate = dtpFechaIni.Value
    End Sub
End Class
