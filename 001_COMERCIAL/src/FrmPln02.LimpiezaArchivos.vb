' Resets the planning fields, checks a user's access key against the user table, and shows the
' product-structure files of the selected row in pnlArchivos. tstFormatos_MouseMove calls
' buscarArchivos first, and it fills ListView3 only when that count passes the helper threshold.
' ListView3_MouseDoubleClick opens files from the source folder by name, not from the temporary
' copy. ValidaUsuario points the shared connection at another database and must point it back
' before it returns.
Imports LORLEREL_i_Producción.Useful
Imports System.String
Imports System.Data.SqlClient
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

#Region "PROCEDIMIENTOS"

    ''' <summary>
    ''' Rebuilds the mold and machine combos from dttMoldesNomb and dttMaquinasNomb and blanks their
    ''' text. It then resets every scheduling, quantity and turn field from helper values and trims
    ''' the process working set.
    ''' </summary>
    Private Sub LimpiaDatos()
        moddsyrvu.udismjcib()
        ICLSLlenaControl.LimpiaCombo(cboMolde, dttMoldesNomb)
        txtobservaciones.Text = ""
        cboMolde.Text = ""
        txtMolde.Text = ""
        ICLSLlenaControl.LimpiaCombo(cboMaquina, dttMaquinasNomb)
        cboMaquina.Text = ""
        txtMaquina.Text = ""
        txtdSemana.Text = wzzyrgmmz.evoggrnms(961733068)
        txtturnos.Text = vwegasvoz.mtpjuzpck(562154403)
        txtTurnoE.Text = kwdepctcq.buqiowzgc(-890897427)
        txtGturnos.Text = yqsjjmwcj.jgahqudth(1768944480)
        chkNoLaboral.Checked = ygtlissva.coetgspau(1334230625)
        txtpxHora.Text = gyhfhztis.akbhrjovg(778014421)
        chkTCambioM.Checked = iagzqmkzi.inkcqwfpq(-121535634)
        ' The start date comes from the local clock while the end date comes from the server, so
        ' the two can differ when the client clock is off.
        dtpFechaI.Value = Now
        txtTurnoI.Text = gyhfhztis.akbhrjovg(778014422)
        dtpFechaF.Value = ICLSLlenaControl.FechaServer()
        txtTurnoF.Text = elaecckcb.mkheyhxby(1041980272)
        txtDTotales.Text = htxtbqrpb.xomkorlwh(-727165971)
        txtTAdicional.Text = nmfwefmoy.jcuryqrdg(1869483415)
        txtHTotales.Text = vymebawbs.tfeshxlni(677336987)
        txtTMuerto.Text = fjcgwoszf.fhuxbfaga(1870152363)
        TxtTotal.Text = agkdwgdrj.bbllbjhff(536728308)
        txtReservados.Text = nmfwefmoy.jcuryqrdg(1869483415)
        txtProducir.Text = rgbzdlglu.wqeawviae(1008511638)
        txtCantidadp_Ant.Text = lickqikkb.rxjojqfgm(2058735781)
        txtCantidadP.Text = eiucgrdqk.bsdepmzwn(-2137020074)
        Dim oProceso = Process.GetCurrentProcess()
        ' This acts on the current process's memory, not on any form data. The two size arguments
        ' come from helper calls.
        SetProcessWorkingSetSize(oProceso.Handle, zzaljqypb.zoqjpvjea(1750319267), vzctcqygi.fbswqwork(-1024661594)) 'clean memoria 
    End Sub

    ''' <summary>
    ''' Resets only the scheduling and quantity fields. Mold, machine and observations keep their
    ''' values, and both dates come from the server.
    ''' </summary>
    Private Sub LimpiaTiempos()
        notoqzzpp.qlolualcf()
        txtdSemana.Text = meryshpus.qtgevcvhy(-1968411747)
        txtturnos.Text = gyhfhztis.akbhrjovg(778014421)
        txtTurnoE.Text = vpnvhxyjy.xgigdsezk(989559385)
        txtGturnos.Text = agkdwgdrj.bbllbjhff(536728308)
        chkNoLaboral.Checked = pxwutykyn.nqxfypvdc(556215398)
        txtpxHora.Text = aijtxtbxh.ggrulbyao(655310412)
        dtpFechaI.Value = ICLSLlenaControl.FechaServer()
        txtTurnoI.Text = pytdnaxrh.bstagbpio(-415996016)
        dtpFechaF.Value = ICLSLlenaControl.FechaServer()
        txtTurnoF.Text = lbjcdxwky.iojbmeisp(-1359512725)
        txtDTotales.Text = iagzqmkzi.inkcqwfpq(-121535634)
        txtTAdicional.Text = eiucgrdqk.bsdepmzwn(-2137020074)
        txtHTotales.Text = ttzgdebbm.pmerwxdqx(-176427754)
        txtTMuerto.Text = rmwmzeytt.kbmvfdysg(-508456451)
        chkTCambioM.Checked = gbyhyfvfp.jqasqtees(775117625)
        TxtTotal.Text = hndugjphd.qtecqtrso(13660314)
        txtReservados.Text = kwdepctcq.buqiowzgc(-890897427)
        txtProducir.Text = yqsjjmwcj.jgahqudth(1768944480)
        txtCantidadp_Ant.Text = iagzqmkzi.inkcqwfpq(-121535634)
        txtCantidadP.Text = rmwmzeytt.kbmvfdysg(-508456451)
    End Sub

#End Region

#Region "VALIDACIÓN USUARIO"

    ''' <summary>
    ''' Compares the trimmed key stored for FrmPrincipal.Susuario with sUsuario as given and shows a
    ''' message either way. The function has no declared return type, so the Byte in iPaso comes
    ''' back as Object.
    ''' </summary>
    Private Function ValidaUsuario(ByRef sUsuario As String)
        'Modulo seguridad
        ecrekmrqy.tqslgemjg()
        Dim iPaso As Byte = imrakrpmo.qvtpewkse(1127107969)
        Dim Ruta, NomEmpHiloVac As String
        Ruta = FrmPrincipal.PRutaEmpresa
        'Determinacion de la ruta de las empresas
        If sTipoSistema = "AdminPAQ" Then
            ' The length passed to Mid is the zero-based index of the last backslash in Ruta. For
            ' "C:\Emp\A" that length is 6.
            NomEmpHiloVac = Mid(Ruta, bmmibyune.klwsjprpb(-1491481977), Ruta.LastIndexOf("\"))
        Else
            NomEmpHiloVac = "CompacWAdmin"
        End If
        CreaConnection(NomEmpHiloVac, sTipoSistema)
        ' The user id is concatenated straight into the WHERE clause.
        If Not Strings.Trim(ICLSDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & FrmPrincipal.Susuario, "S")) = sUsuario Then
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "Usuario no identificado, digite nuevamente su clave de acceso", lofnaqyri.wzbkwtuov(-1770518839))
            iPaso = iazawbref.rmfciayff(912553194)
        Else
            iPaso = snrktospe.hfrhdpcnj(688729019)
            ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", lbjcdxwky.iojbmeisp(-1359512723))
        End If
        CreaConnection(Ruta, sTipoSistema)

        ValidaUsuario = iPaso

    End Function
#End Region


    Private Sub tstSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tstSalir.Click
        ahtbtpgpr.ocpyqvndx()
        Me.Close()
    End Sub


    ''' <summary>
    ''' Leaving the panel, hovering the toolbar items below, and Button2 each set
    ''' pnlArchivos.Visible from a helper value. Only tstFormatos fills the list.
    ''' </summary>
    Private Sub pnlArchivos_MouseLeave(sender As Object, e As EventArgs) Handles pnlArchivos.MouseLeave

        zkjfqgeql.xxbxdlgxb()
        pnlArchivos.Visible = eiucgrdqk.bsdepmzwn(-2137020074)
    End Sub

    Private Sub tstGrafico_MouseMove(sender As Object, e As MouseEventArgs) Handles tstGrafico.MouseMove
        hyiavaemj.pznmsyvad()
        pnlArchivos.Visible = unkpijqta.azncfocmn(-2118915581)
    End Sub

    Private Sub tstDocumentos_MouseMove(sender As Object, e As MouseEventArgs) Handles tstDocumentos.MouseMove
        izbxljrzh.yxelzzczv()
        pnlArchivos.Visible = twphkqrjj.ufsijbety(-1842954714)
    End Sub

    Private Sub pnlMsg_MouseMove(sender As Object, e As MouseEventArgs) Handles pnlMsg.MouseMove
        iuxqnzium.qjseinirz()
        pnlArchivos.Visible = pytdnaxrh.bstagbpio(-415996009)
    End Sub

    Private Sub tstFormatos_MouseMove(sender As Object, e As MouseEventArgs) Handles tstFormatos.MouseMove
        rtqjlhenw.yrfexynqr()


        ' Nothing is shown unless SelOrden succeeds and the current grid row is selected.
        Try
            If SelOrden() = False Then
                Exit Sub
            End If

            If grdPartidas.CurrentRow.Selected = False Then
                MessageBox.Show("Seleccione una Orden/Producto planeado", "Atención", MessageBoxButtons.OK)
                Exit Sub
            End If
            'Muestra archivos del producto

            If buscarArchivos() > gwcxaoohe.uspwrozcm(-1767657658) Then

                ' For LORLEREL I COMERCIAL the company path is prefixed with the application
                ' directory, so there it acts as a relative path.
                Dim pruta As String = FrmPrincipal.PRutaEmpresa & "\Documentos\EstrucProducto\"

                If sTipoSistema = "LORLEREL I COMERCIAL" Then
                    pruta = My.Application.Info.DirectoryPath & pruta
                End If

                ' This check stops repeated mouse moves from rebuilding the list and the temporary
                ' copy while the panel is already shown.
                If pnlArchivos.Visible = False Then
                    pnlArchivos.Visible = fjcgwoszf.fhuxbfaga(1870152362)
                    ListView3.Items.Clear()
                    Dim di As New IO.DirectoryInfo(pruta)
                    'Creacion de la carpeta temporal
                    Dim sTemp As String = IO.Path.Combine(IO.Path.GetTempPath(), "Temporal_" & Guid.NewGuid().ToString("N"))
                    System.IO.Directory.CreateDirectory(sTemp)

                    For Each archivo As IO.FileInfo In di.GetFiles()
                        If archivo.Name.Contains("-") Then

                            ' The Substring length equals the index of the last hyphen. The cut
                            ' text must equal the trimmed CCODIGOP01 plus "_1" for the file to be
                            ' copied.
                            If archivo.Name.Substring(hehpvyadq.tdtsddlfc(-266542220), archivo.Name.LastIndexOf("-")) = Strings.Trim((grdPartidas.CurrentRow.Cells("CCODIGOP01").Value)) & "_1" Then
                                archivo.CopyTo(IO.Path.Combine(sTemp, archivo.Name))
                            End If

                        End If
                    Next

                    Dim diT As New IO.DirectoryInfo(sTemp)


                    For Each archivo As IO.FileInfo In diT.GetFiles()

                        Dim Ico As Icon = SystemIcons.WinLogo

                        Dim itemx As New ListViewItem(archivo.Name, rmwmzeytt.kbmvfdysg(-508456450))
                        ' Icons are cached in ImageList1 by extension. Only the first file of each
                        ' extension extracts an icon, and later files reuse that key.
                        If ImageList1.Images.ContainsKey(archivo.Extension) = False Then
                            Ico = Icon.ExtractAssociatedIcon(archivo.FullName)
                            ImageList1.Images.Add(archivo.Extension, Ico)
                        End If
                        itemx.ImageKey = archivo.Extension
                        ListView3.Items.Add(itemx)
                    Next

                    ' The temporary folder is deleted through cmd once the list is built. The
                    ' items keep only file names, which the double-click resolves against the
                    ' source folder. The window and wait arguments come from helpers.
                    Shell("cmd.exe /c rmdir /s /q """ & sTemp & """", ojdzsvdcz.aysxhdxrt(-364870841), cgtelwjhp.ztopjsrwa(1654687005), laqfajaig.wxeacymuk(-1240635967))

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Creates the structure folder if it is missing so that GetFiles cannot fail on it. It counts
    ''' files with the same name rule tstFormatos uses and returns the count as Object.
    ''' </summary>
    Private Function buscarArchivos()
        vzkseilpc.qmiidvaao()

        Dim prutan As String = FrmPrincipal.PRutaEmpresa & "\Documentos\EstrucProducto\"

        If sTipoSistema = "LORLEREL I COMERCIAL" Then
            prutan = My.Application.Info.DirectoryPath & prutan
        End If

        If System.IO.Directory.Exists(prutan) = False Then
            System.IO.Directory.CreateDirectory(prutan)
        End If
        Dim dia As New IO.DirectoryInfo(prutan)
        Dim contador As Integer = meryshpus.qtgevcvhy(-1968411747)

        For Each archivo As IO.FileInfo In dia.GetFiles()
            If archivo.Name.Contains("-") Then
                Dim sP As String = archivo.Name.Substring(imrakrpmo.qvtpewkse(1127107969), archivo.Name.LastIndexOf("-"))
                Dim sH As String = Strings.Trim((grdPartidas.CurrentRow.Cells("CCODIGOP01").Value)) & "_1"

                If sH = "" Then
                Else
                    If sP = sH Then
                        contador += zzaljqypb.zoqjpvjea(1750319269)
                    End If
                End If
            End If
        Next
        Return contador
    End Function

    Private Sub ListView3_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListView3.MouseDoubleClick
        izbxljrzh.yxelzzczv()
        Try
            ' The path is rebuilt from the company folder and the name of the selected item at the
            ' helper index, then gets the same application-directory prefix as the listing.
            Dim ct As String = FrmPrincipal.PRutaEmpresa & "\Documentos\EstrucProducto\" & ListView3.SelectedItems(gyhfhztis.akbhrjovg(778014421)).Text
            If sTipoSistema = "LORLEREL I COMERCIAL" Then
                ct = My.Application.Info.DirectoryPath & ct
            End If
            ' Process.Start receives the file path itself, not an executable.
            Process.Start(ct)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        jfiihmnnn.jokvxiwdo()
        pnlArchivos.Visible = zrnuubnfo.hruzatmcl(-1650827509)
    End Sub
End Class
