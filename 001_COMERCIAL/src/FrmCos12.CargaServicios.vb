' Loads the monthly cost-by-classification form. It picks the product classification column from a
' configured level, lists the configured classification values, and fills the capture grid with
' the active products that still need input. Every query has two branches: sTipoSistema "AdminPAQ"
' selects the mgw10005/mgw10020 tables and columns, and any other value selects
' admProductos/admClasificacionesValores. dgvValorClasif feeds dgvMp: its column 4 (the entry's
' trailing flag) decides which values are used, and its column 5 (the value id) filters products.
' The generate button then shows the distribution panel and lists the services that have factors.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System
Partial Public Class FrmCos12
    Inherits System.Windows.Forms.Form

    Private Sub FrmCos12_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            iclsConfiguraControl.InicializaForm(Me, "Cálculo del costo mensual por clasificación")
            Me.BackColor = SystemColors.Control

            iCLSLlenaControl.Mensaje(LblInfo, PicMsg)
            bgwProgress.WorkerReportsProgress = True
            ' The months are added in array order, so a combo index of i matches month number i +
            ' 1; the month lookup further down and the final selection rely on this.
            For i As Integer = 0 To mes.Length - 1
                cmbMes.Items.Add(mes(i))
            Next
            nudAnio.Value = Now.Year

            ' Configuration ident 71 holds a level from 0 to 5 that chooses one of six
            ' classification columns. For example, level 2 gives cidvalor03 or
            ' CIDVALORCLASIFICACION3. Any other level leaves sCampo as it was, and non-numeric
            ' text makes CInt throw into the Catch.
            Dim Nivel As Integer = CInt(iCLSdevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where ident=71 and ctipodoc=102", "I").Trim)
            Select Case Nivel
                Case 0
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCampo = "cidvalor01"
                    Else
                        sCampo = "CIDVALORCLASIFICACION1"
                    End If

                Case 1
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCampo = "cidvalor02"
                    Else
                        sCampo = "CIDVALORCLASIFICACION2"
                    End If

                Case 2
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCampo = "cidvalor03"
                    Else
                        sCampo = "CIDVALORCLASIFICACION3"
                    End If

                Case 3
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCampo = "cidvalor04"
                    Else
                        sCampo = "CIDVALORCLASIFICACION4"
                    End If

                Case 4
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCampo = "cidvalor05"
                    Else
                        sCampo = "CIDVALORCLASIFICACION5"
                    End If

                Case 5
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCampo = "cidvalor06"
                    Else
                        sCampo = "CIDVALORCLASIFICACION6"
                    End If

            End Select

            ' Entries are joined by "_" and each has the form label-id-flag. A first element of
            ' "NULL" is treated as no configuration.
            Dim SCamposVal As String = iCLSdevuelveDts.DevuelveValor("descrip", "tblconfiguraciontk", "where ident=72 and valor=99 and ctipodoc=102", "S")
            Dim aCamposSVal() As String = SCamposVal.Split(New Char() {CChar("_")})

            dgvValorClasif.Rows.Clear()
            If aCamposSVal(0) = "NULL" Then
                MsgBox("Debes configurar los valores de clasificación, en configuración general, en el apartado funcionalidad sección de costos.", MsgBoxStyle.Information, "LORLEREL i Producción")
            Else
                For i As Integer = 0 To aCamposSVal.Length - 1
                    ' Empty pieces, such as one after a trailing "_", are skipped.
                    If aCamposSVal(i) <> "" Then
                        ' The id is the text between the first and last "-". For "ABC-15-2",
                        ' IndexOf gives 3 and LastIndexOf gives 6, so Substring(4, 2) yields 15,
                        ' the flag is 2 and the label is "ABC". An entry with a single "-" gives a
                        ' negative length and throws into the Catch.
                        Dim NValor As Integer = CInt(aCamposSVal(i).Substring((aCamposSVal(i).IndexOf("-") + 1), (aCamposSVal(i).LastIndexOf("-") - (aCamposSVal(i).IndexOf("-")) - 1)))
                        Dim nplhnodo As Integer = aCamposSVal(i).Substring(aCamposSVal(i).LastIndexOfAny("-") + 1)
                        ' Under AdminPAQ every entry is listed, with a tick for flag 2 and a cross
                        ' otherwise. In the other branch only flag-2 entries are added.
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            If nplhnodo = 2 Then
                                ' The code and name of the value are read from mgw10020 by its id.
                                ' The grid columns are label, code, name, icon, flag and id.
                                dgvValorClasif.Rows.Add(aCamposSVal(i).Substring(0, aCamposSVal(i).IndexOf("-")), iCLSdevuelveDts.DevuelveValor("ccodigov01", "mgw10020", "WHERE cidvalor01=" & NValor, "S").Trim, iCLSdevuelveDts.DevuelveValor("cvalorcl01", "mgw10020", "WHERE cidvalor01=" & NValor, "S").Trim, My.Resources.tick, nplhnodo, NValor)
                            Else
                                dgvValorClasif.Rows.Add(aCamposSVal(i).Substring(0, aCamposSVal(i).IndexOf("-")), iCLSdevuelveDts.DevuelveValor("ccodigov01", "mgw10020", "WHERE cidvalor01=" & NValor, "S").Trim, iCLSdevuelveDts.DevuelveValor("cvalorcl01", "mgw10020", "WHERE cidvalor01=" & NValor, "S").Trim, My.Resources.cross, nplhnodo, NValor)
                            End If
                        Else
                            If nplhnodo = 2 Then
                                dgvValorClasif.Rows.Add(aCamposSVal(i).Substring(0, aCamposSVal(i).IndexOf("-")), iCLSdevuelveDts.DevuelveValor("CCODIGOVALORCLASIFICACION", "admClasificacionesValores", "where CIDVALORCLASIFICACION=" & NValor, "S").Trim, iCLSdevuelveDts.DevuelveValor("CVALORCLASIFICACION", "admClasificacionesValores", "where CIDVALORCLASIFICACION=" & NValor, "S").Trim, My.Resources.tick, nplhnodo, NValor)
                            End If
                        End If
                    End If

                Next
                ' Sorting on the code column fixes the order of the groups built in dgvMp below.
                dgvValorClasif.Sort(dgvValorClasif.Columns(1), System.ComponentModel.ListSortDirection.Ascending)
                ' When no saved row is found in tblcostoclasif, every active product is offered
                ' for capture. Otherwise only products not yet saved for their value are offered.
                If iCLSdevuelveDts.DevuelveValor("idcostocla", "tblcostoclasif", "", "S").Trim = "NULL" Then

                    dgvMp.Rows.Clear()
                    pnlMP.Location = New Point(9, 7)
                    tsMenu.Enabled = True
                    pnlMP.Visible = True
                    Dim dtConsulta As DataTable
                    For i As Integer = 0 To dgvValorClasif.RowCount - 1
                        ' Only flag-2 values contribute products.
                        If dgvValorClasif.Item(4, i).Value = 2 Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                dtConsulta = iCLSdevuelveDts.DevuelveDTS("cidprodu01,ccodigop01,cnombrep01", "Mgw10005", "WHERE CTIPOPRO01=1 and cstatusp01=1 and " & sCampo & "=" & dgvValorClasif.Item(5, i).Value, 0).Tables(0)
                            Else
                                dtConsulta = iCLSdevuelveDts.DevuelveDTS("CIDPRODUCTO,CCODIGOPRODUCTO,CNOMBREPRODUCTO", "admProductos", "WHERE CTIPOPRODUCTO=1 and CSTATUSPRODUCTO=1 and " & sCampo & "=" & dgvValorClasif.Item(5, i).Value).Tables(0)
                            End If
                            If (dtConsulta.Rows.Count > 0) Then
                                ' Each value gets a SteelBlue header row with an empty id cell and
                                ' ">> code" in the second column. Its product rows follow with id,
                                ' code, a zero quantity formatted to iDecimalesUnidades decimals,
                                ' name and the value id.
                                dgvMp.Rows.Add("", ">> " & dgvValorClasif.Item(1, i).Value)
                                dgvMp.Rows(dgvMp.RowCount - 1).DefaultCellStyle.BackColor = Color.SteelBlue
                                For r As Integer = 0 To dtConsulta.Rows.Count - 1
                                    dgvMp.Rows.Add(dtConsulta(r).Item(0).ToString.Trim(), dtConsulta(r).Item(1).ToString.Trim(), FormatNumber(0, OdbConnection.iDecimalesUnidades), dtConsulta(r).Item(2).ToString.Trim(), dgvValorClasif.Item(5, i).Value)
                                Next
                            End If
                        End If
                    Next
                Else

                    dgvMp.Rows.Clear()
                    Dim nmes As Integer = 0

                    ' The month number is the matching combo index plus one, so January is 1. It
                    ' stays 0 when the combo text matches no month.
                    For i As Integer = 0 To mes.Length - 1
                        If mes(i) = cmbMes.Text Then
                            nmes = i + 1
                            Exit For
                        End If
                    Next
                    Dim dtConsulta As DataTable
                    For i As Integer = 0 To dgvValorClasif.RowCount - 1
                        If dgvValorClasif.Item(4, i).Value = 2 Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The NOT IN subquery drops products already stored in
                                ' tblcostoclasif for this classification value.
                                dtConsulta = iCLSdevuelveDts.DevuelveDTS("cidprodu01,ccodigop01,cnombrep01", "MGW10005 M05", "where CSTATUSP01=1 and CTIPOPRO01=1 and " & sCampo & "=" & dgvValorClasif.Item(5, i).Value & "and M05.CIDPRODU01 not in (select idprodu01 from tblcostoclasif where idvalorcla=" & dgvValorClasif.Item(5, i).Value & ")").Tables(0)
                            Else
                                dtConsulta = iCLSdevuelveDts.DevuelveDTS("CIDPRODUCTO,CCODIGOPRODUCTO,CNOMBREPRODUCTO", "admProductos M05", "where CSTATUSPRODUCTO=1 and CTIPOPRODUCTO=1 and " & sCampo & "=" & dgvValorClasif.Item(5, i).Value & "and M05.CIDPRODUCTO not in (select idproducto from tblcostoclasif where idvalorcla=" & dgvValorClasif.Item(5, i).Value & ")", 0).Tables(0)
                            End If
                            If (dtConsulta.Rows.Count > 0) Then
                                ' The label is switched to show that only newly found products are
                                ' being captured.
                                Label31.Text = "Captura de productos nuevos"
                                dgvMp.Rows.Add("", ">> " & dgvValorClasif.Item(1, i).Value)
                                dgvMp.Rows(dgvMp.RowCount - 1).DefaultCellStyle.BackColor = Color.SteelBlue
                                For r As Integer = 0 To dtConsulta.Rows.Count - 1
                                    dgvMp.Rows.Add(dtConsulta(r).Item(0).ToString.Trim(), dtConsulta(r).Item(1).ToString.Trim(), FormatNumber(0, OdbConnection.iDecimalesUnidades), dtConsulta(r).Item(2).ToString.Trim(), dgvValorClasif.Item(5, i).Value)
                                Next
                            End If
                        End If
                    Next
                    ' If nothing new is found, the capture panel stays hidden.
                    If dgvMp.RowCount > 0 Then
                        pnlMP.Location = New Point(9, 7)
                        tsMenu.Enabled = True
                        pnlMP.Visible = True
                    End If
                End If
                ' The current month is selected last, after the grids are filled; Month - 1 maps
                ' back to the array index.
                cmbMes.Text = mes(Now.Month - 1)
            End If


        Catch ex As Exception
            ' Any failure in the lookups, parsing or grid filling shows its message, and the rest
            ' of the load is skipped.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The menu is disabled while the services load
    ''' and enabled again afterwards.
    ''' </summary>
    Private Sub tsbGenerar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGenerar.Click
        imposiblecerrar()
        ' The distribution panel is placed over grb01 so that it covers that group box.
        pnlDistri.Location = grb01.Location
        pnlDistri.Visible = True
        tsMenu.Enabled = False
        ' Prorating rows from an earlier run are cleared before the services are reloaded.
        dgvProrrateo.Rows.Clear()
        llenarServicio()
        tsMenu.Enabled = True
    End Sub
    Private Sub llenarServicio()
        inicializa()
        Dim dtConsulta As DataTable
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' The inner join keeps only services that have a row in tblfactorServ, and the GROUP
            ' BY lists each service once even when it has several factors.
            dtConsulta = iCLSdevuelveDts.DevuelveDTS("CCODIGOP01,CNOMBREP01,CIDPRODU01", "tblfactorServ PS inner join mgw10005 M05 on PS.idservicio=M05.CIDPRODU01", "group by CCODIGOP01,CNOMBREP01,CIDPRODU01", 10).Tables(0)
        Else
            dtConsulta = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,CNOMBREPRODUCTO,CIDPRODUCTO", "tblfactorServ PS inner join admProductos M05 on PS.idservicio=M05.CIDPRODUCTO", "group by CCODIGOPRODUCTO,CNOMBREPRODUCTO,CIDPRODUCTO", 3).Tables(0)
        End If
        dgvServicios.Rows.Clear()
        If dtConsulta.Rows.Count > 0 Then
            For i As Integer = 0 To dtConsulta.Rows.Count - 1
                ' The columns are code, name, tick icon, product id as text, the literal "1" and a
                ' zero amount formatted to iDecimalesUnidades decimals.
                dgvServicios.Rows.Add(dtConsulta(i).Item(0), dtConsulta(i).Item(1), My.Resources.tick, dtConsulta(i).Item(2).ToString, "1", FormatNumber(0, OdbConnection.iDecimalesUnidades))
            Next
            ' Selecting the first cell gives the grid a defined current row after it is refilled.
            dgvServicios.CurrentCell = dgvServicios.Rows(0).Cells(0)
        Else
            ' With no factored services the grid stays empty and the user is told to assign
            ' factors first.
            MsgBox("Debes de asignar factor a los servicios", MsgBoxStyle.OkOnly, "LORLEREL i Producción")
        End If
    End Sub
End Class
