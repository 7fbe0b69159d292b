' Loads the planned production rows for the month and year picked in the filter panel. A row
' qualifies when its start date falls in that month, its section is 1 and its planned quantity is
' above zero. The rows come back through the ByRef table, and the caller reads their columns by
' position. The two branches differ only in the product table and its column names.
Partial Public Class FrmGen29
    Inherits System.Windows.Forms.Form

    'avance de las ordenes de produccion que inician en el mes: cantidad planeada contra entregada por proceso
    Private Sub porcentajeAvance(ByRef dtGrafica As DataTable)
        ' The combo index is taken as month minus one, so index 2 gives the 1st of March of the
        ' chosen year. With no month selected the month is 0, and the Date constructor throws.
        Dim dtIni As New Date(CInt(nudAnio2.Value), cmbMes2.SelectedIndex + 1, 1)
        ' Going one month ahead and back one day gives the month's last day, so February ends on
        ' the 28th or 29th depending on the year. BETWEEN includes both ends.
        Dim dtFin As Date = dtIni.AddMonths(1).AddDays(-1)
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            dtGrafica = ClsFuncionesTK.ConsultaParametros("SELECT RTRIM(LTRIM(STR(pp.orden)))+RTRIM(pp.folio) concepto, m5.ccodigop01, m5.cnombrep01, pr.nombre proceso, pp.cantidad cantidad, pp.ent_prod entregas, pp.orden orden " &
                                                          "FROM planea_produccion pp INNER JOIN mgw10005 m5 ON pp.idprodu01=m5.cidprodu01 INNER JOIN procesos pr ON pp.proceso=pr.clave " &
                                                          "WHERE pp.seccion=1 AND pp.cantidad>0 AND pp.finicial BETWEEN @p0 AND @p1 ORDER BY pp.orden", dtIni, dtFin)
        Else
            dtGrafica = ClsFuncionesTK.ConsultaParametros("SELECT RTRIM(LTRIM(STR(pp.orden)))+RTRIM(pp.folio) concepto, m5.CCODIGOPRODUCTO, m5.CNOMBREPRODUCTO, pr.nombre proceso, pp.cantidad cantidad, pp.ent_prod entregas, pp.orden orden " &
                                                          "FROM planea_produccion pp INNER JOIN admProductos m5 ON pp.idprodu01=m5.CIDPRODUCTO INNER JOIN procesos pr ON pp.proceso=pr.clave " &
                                                          "WHERE pp.seccion=1 AND pp.cantidad>0 AND pp.finicial BETWEEN @p0 AND @p1 ORDER BY pp.orden", dtIni, dtFin)
        End If
    End Sub
End Class
