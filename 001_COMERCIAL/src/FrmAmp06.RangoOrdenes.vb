' Lets the user pick a start and an end production order from lookups of top-level planning rows,
' then numbers or clears marked rows of the consolidated explosion grid through two radio buttons.
' btnDesde fills both boxes with one chosen code. btnHasta parses the start folio from txtDesde
' and offers only codes at or above it, so txtDesde must be filled first. Option Compare Text
' makes the ">>" comparisons case-insensitive.
Option Compare Text

Partial Public Class FrmAmp06
    Inherits System.Windows.Forms.Form

    Private Sub btnDesde_Click(sender As Object, e As EventArgs) Handles btnDesde.Click
        Try
            ' Codes read order plus folio, "->", document type, then "_" and series only when a
            ' series exists; only rows with padre='0' are listed.
            Dim dts As DataTable = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END Codigo,CNOMBREPRODUCTO Descripcion,ident Identificador", "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO inner join admUnidadesMedidaPeso UM on M05.CIDUNIDADBASE=UM.CIDUNIDAD", "where padre='0'order by orden,folio,tipodoc").Tables(0)
            ICLSConfiguraControl.BuscaF3(txtDesde, 2, 1, dts)
            ' The lookup's choice comes back through FrmGen002_Busquedas.GCodigo; copying it into
            ' txtHasta defaults the range to a single order.
            txtDesde.Text = FrmGen002_Busquedas.GCodigo
            txtHasta.Text = FrmGen002_Busquedas.GCodigo
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnHasta_Click(sender As Object, e As EventArgs) Handles btnHasta.Click
        Try

            ' The returned key is stripped from the folio text before parsing.
            Dim comprobar As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ctipodoc=1000 and ident=3", "S")

            If txtDesde.Text = "" Then
                MsgBox("Debes de introducir el inicio del filtro")
            Else
                'convertir a cadena el txtDesde
                Dim txtcanjea As String = txtDesde.Text
                'obtenemos folio
                Dim to_convert As String = txtcanjea.Substring(0, txtcanjea.IndexOf("-"))
                'Quitamos ruta
                to_convert = to_convert.Replace(comprobar, "")
                Dim folioDesde As Long
                ' The text before the first "-" must parse as a Long once the key is removed; if
                ' there is no "-", Substring throws and the catch shows the message.
                If Not Long.TryParse(to_convert.Trim(), folioDesde) Then
                    MessageBox.Show("El folio inicial no es válido")
                    Exit Sub
                End If
                ' InvariantCulture keeps the number free of group separators, so the SQL
                ' comparison sees plain digits.
                Dim dts As DataTable = iclsDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END codigo,CNOMBREPRODUCTO Descripcion,ident Identificador", "planea_produccion PP inner join admProductos M05 on PP.idprodu01=M05.CIDPRODUCTO inner join admUnidadesMedidaPeso UM on M05.CIDUNIDADBASE=UM.CIDUNIDAD", "where padre='0' and CONVERT(int, STR(orden)+SUBSTRING(folio,2,2)) >=" & folioDesde.ToString(Globalization.CultureInfo.InvariantCulture) & " order by orden,folio,tipodoc").Tables(0)
                ICLSConfiguraControl.BuscaF3(txtDesde, 1, 3, dts)
                txtHasta.Text = FrmGen002_Busquedas.GCodigo
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged

    End Sub

    Private Sub RadioButton1_Click(sender As Object, e As EventArgs) Handles RadioButton1.Click
        Dim znumeroentero As Integer = 1
        ' Count - 2 leaves the last grid row out of the loop.
        For y As Integer = 0 To dgvConsolidadoExplosion.Rows.Count - 2
            If dgvConsolidadoExplosion.Item("ColStepId", y).Value = ">>" Then
                ' Only marked rows are numbered, consecutively from 1; markers in rows 0, 2 and 5
                ' get 1, 2 and 3.
                dgvConsolidadoExplosion.Item("numeroIdent", y).Value = znumeroentero
                znumeroentero = znumeroentero + 1
            End If
        Next
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton2.CheckedChanged
        ' Runs on both checking and unchecking, and blanks the series of every marked row.
        For y As Integer = 0 To dgvConsolidadoExplosion.Rows.Count - 2
            If dgvConsolidadoExplosion.Item(0, y).Value = ">>" Then
                dgvConsolidadoExplosion.Item(cSerie.Index, y).Value = ""
            End If
        Next
    End Sub

End Class
