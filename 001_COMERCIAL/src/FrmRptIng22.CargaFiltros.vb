' Sets up a report filter form: on load it applies shared form settings, sets which range fields
' start enabled, fills the filter controls and sets up the date pickers. Each range (order folio,
' order date, parent product, production lot, purchase lot, raw material, movement date) has a
' checkbox that turns its start/end controls on or off. Unchecking a text range clears the
' message, refills that filter and resets the form-level incidencia flag; unchecking a date range
' resets both pickers to now. The lookup buttons query planea_produccion, show a search through
' ICLSConfiguraControl.BuscaF3 and read the pick back from FrmGen002_Busquedas. When both ends of
' a range are set, they compare the numeric identifiers and set incidencia to 1 if the end comes
' before the start.
Partial Public Class FrmRptIng22
    Inherits System.Windows.Forms.Form

    Private Sub FrmRptIng22_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try

            ' The background colour is assigned after the shared initialization, so it replaces
            ' any colour InicializaForm set.
            ICLSConfiguraControl.InicializaForm(Me, "Reportes")
            Me.BackColor = SystemColors.Control


            ' Passing an empty text clears any message left in the info label and picture box.
            iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")

            Me.PnlRango.Visible = True

            ' MinDate on each end picker is taken once from its start picker's value at load, so
            ' the end date cannot be set earlier than that.
            Me.dtpFechaOpFin.MinDate = Me.dtpFechaOPIni.Value
            Me.dtpFechaMovFin.MinDate = Me.dtpFechaMovIni.Value

            ' Integer literals convert to Boolean (0 is False, any other value True). The flags go
            ' to estadoControl by position, so each one enables one control; for example
            ' _OpcbtnFolioIni = 1 enables btnFolioIni while txtFolioIni stays disabled.
            Dim _OpcFolioOPIni As Boolean = 0
            Dim _OpcFolioOPFin As Boolean = 0
            Dim _OpcbtnFolioIni As Boolean = 1
            Dim _OpcbtnFolioFin As Boolean = 0
            Dim _OpcFechaOPIni As Boolean = 1
            Dim _OpcFechaOpFin As Boolean = 1
            Dim _OpcProdPadreIni As Boolean = 0
            Dim _OpcProdPadreFin As Boolean = 1
            Dim _OpcBtnProdPadreIni As Boolean = 1
            Dim _OpcBtnProdPadreFin As Boolean = 0
            Dim _OpcLoteProdIni As Boolean = 0
            Dim _OpcLoteProdFin As Boolean = 1
            Dim _OpcBtnLoteProdIni As Boolean = 0
            Dim _OpcbtnLoteProdFin As Boolean = 1
            Dim _OpcLoteComIni As Boolean = 1
            Dim _OpcLoteComFin As Boolean = 0
            Dim _OpcBtnLoteComIni As Boolean = 1
            Dim _OpcbtnLoteComFin As Boolean = 1
            Dim _OpcMPIni As Boolean = 1
            Dim _OpcMPFin As Boolean = 0
            Dim _OpcBtnMPIni As Boolean = 1
            Dim _OpcbtnMPFin As Boolean = 1
            Dim _OpcFechaMovIni As Boolean = 1
            Dim _OpcFechaMovFin As Boolean = 1

            estadoControl(_OpcFolioOPIni, _OpcFolioOPFin, _OpcbtnFolioIni, _OpcbtnFolioFin, _OpcFechaOPIni, _OpcFechaOpFin, _OpcProdPadreIni, _OpcProdPadreFin, _OpcBtnProdPadreIni, _OpcBtnProdPadreFin, _OpcLoteProdIni, _OpcLoteProdFin, _OpcBtnLoteProdIni, _OpcbtnLoteProdFin, _OpcLoteComIni, _OpcLoteComFin, _OpcBtnLoteComIni, _OpcbtnLoteComFin, _OpcMPIni, _OpcMPFin, _OpcBtnMPIni, _OpcbtnMPFin, _OpcFechaMovIni, _OpcFechaMovFin)

            ' The filters are filled after estadoControl, so they start with the enablement set
            ' above.
            Me.llenaFiltroOP()
            Me.llenaFiltroProdPadre()
            Me.llenaFiltroMp()
            Me.llenaFiltroLoteProd()
            Me.llenaFiltroLoteCom()

        Catch ex As Exception
            ' An exception shows only its message, and the fill calls after the failing step do
            ' not run.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Assigns each of the 24 flags, in order, to one control's Enabled property: text/button pairs
    ''' for each range, then the movement date pickers. The parameters are ByRef but are only read,
    ''' never changed.
    ''' </summary>
    Private Sub estadoControl(ByRef opc1 As Boolean, ByRef opc2 As Boolean, ByRef opc3 As Boolean, ByRef opc4 As Boolean, ByRef opc5 As Boolean, ByRef opc6 As Boolean, ByRef opc7 As Boolean, ByRef opc8 As Boolean,
                              ByRef opc9 As Boolean, ByRef opc10 As Boolean, ByRef opc11 As Boolean, ByRef opc12 As Boolean, ByRef opc13 As Boolean, ByRef opc14 As Boolean, ByRef opc15 As Boolean, ByRef opc16 As Boolean,
                              ByRef opc17 As Boolean, ByRef opc18 As Boolean, ByRef opc19 As Boolean, ByRef opc20 As Boolean, ByRef opc21 As Boolean, ByRef opc22 As Boolean, ByRef opc23 As Boolean, ByRef opc24 As Boolean)

        txtFolioIni.Enabled = opc1
        txtFolioFin.Enabled = opc2
        btnFolioIni.Enabled = opc3
        btnFolioFin.Enabled = opc4
        dtpFechaOPIni.Enabled = opc5
        dtpFechaOpFin.Enabled = opc6

        txtProdPadreIni.Enabled = opc7
        txtProdPadreFin.Enabled = opc8
        btnProdPadreIni.Enabled = opc9
        btnProdPadreFin.Enabled = opc10

        txtLoteProdIni.Enabled = opc11
        txtLoteProdFin.Enabled = opc12
        btnLoteProdIni.Enabled = opc13
        btnLoteProdFin.Enabled = opc14

        txtLoteComIni.Enabled = opc15
        txtLoteComFin.Enabled = opc16
        btnLoteComIni.Enabled = opc17
        btnLoteComFin.Enabled = opc18

        txtMPIni.Enabled = opc19
        txtMPFin.Enabled = opc20
        btnMPIni.Enabled = opc21
        btnMPFin.Enabled = opc22

        dtpFechaMovIni.Enabled = opc23
        dtpFechaMovFin.Enabled = opc24

    End Sub


    Private Sub tsbCancelarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbCancelarMovEnl.Click

        ' Close is called before Dispose, so the FormClosing and FormClosed events still run
        ' before the resources are released.
        Close()
        Me.Dispose()

    End Sub

    Private Sub FrmRptIng22_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed

        ' The Disposing check skips these calls when Dispose itself destroyed the handle, so
        ' disposal does not start again from inside itself.
        If Not Disposing Then Close()
        If Not Disposing Then Me.Dispose()

    End Sub

    Private Sub chkFolioOP_CheckedChanged(sender As Object, e As EventArgs) Handles chkFolioOP.CheckedChanged

        ' The 1 and 0 below become True and False. Checking only enables the controls; the filter
        ' is refilled only on unchecking.
        If chkFolioOP.Checked = True Then

            txtFolioIni.Enabled = 1
            txtFolioFin.Enabled = 1
            btnFolioIni.Enabled = 1
            btnFolioFin.Enabled = 1

        Else
            txtFolioIni.Enabled = 0
            txtFolioFin.Enabled = 0
            btnFolioIni.Enabled = 0
            btnFolioFin.Enabled = 0

            iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")

            ' Unchecking refills the folio filter and sets incidencia back to 0, so a range error
            ' from these fields no longer stands.
            Me.llenaFiltroOP()
            incidencia = 0

        End If

    End Sub

    Private Sub chkFechaOP_CheckedChanged(sender As Object, e As EventArgs) Handles chkFechaOP.CheckedChanged

        If chkFechaOP.Checked = True Then

            dtpFechaOPIni.Enabled = 1
            dtpFechaOpFin.Enabled = 1

        Else
            dtpFechaOPIni.Enabled = 0
            dtpFechaOpFin.Enabled = 0

            ' When the date filter is turned off, both pickers go back to the current date. Ini is
            ' set first; both values are later than the load-time MinDate.
            dtpFechaOPIni.Value = Date.Now
            dtpFechaOpFin.Value = Date.Now

        End If

    End Sub

    Private Sub chkProdPadre_CheckedChanged(sender As Object, e As EventArgs) Handles chkProdPadre.CheckedChanged

        If chkProdPadre.Checked = True Then

            txtProdPadreIni.Enabled = 1
            txtProdPadreFin.Enabled = 1
            btnProdPadreIni.Enabled = 1
            btnProdPadreFin.Enabled = 1

        Else
            txtProdPadreIni.Enabled = 0
            txtProdPadreFin.Enabled = 0
            btnProdPadreIni.Enabled = 0
            btnProdPadreFin.Enabled = 0

            ' Same reset as the folio range, using the parent product filter.
            iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")

            Me.llenaFiltroProdPadre()
            incidencia = 0

        End If

    End Sub

    Private Sub chkLoteProd_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoteProd.CheckedChanged

        If chkLoteProd.Checked = True Then

            txtLoteProdIni.Enabled = 1
            txtLoteProdFin.Enabled = 1
            btnLoteProdIni.Enabled = 1
            btnLoteProdFin.Enabled = 1

        Else
            txtLoteProdIni.Enabled = 0
            txtLoteProdFin.Enabled = 0
            btnLoteProdIni.Enabled = 0
            btnLoteProdFin.Enabled = 0

            ' Same reset, using the production lot filter.
            iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")

            Me.llenaFiltroLoteProd()
            incidencia = 0

        End If

    End Sub

    Private Sub chkLoteCom_CheckedChanged(sender As Object, e As EventArgs) Handles chkLoteCom.CheckedChanged

        If chkLoteCom.Checked = True Then

            txtLoteComIni.Enabled = 1
            txtLoteComFin.Enabled = 1
            btnLoteComIni.Enabled = 1
            btnLoteComFin.Enabled = 1

        Else
            txtLoteComIni.Enabled = 0
            txtLoteComFin.Enabled = 0
            btnLoteComIni.Enabled = 0
            btnLoteComFin.Enabled = 0

            ' Same reset, using the purchase lot filter.
            iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")

            Me.llenaFiltroLoteCom()
            incidencia = 0

        End If

    End Sub

    Private Sub chkMP_CheckedChanged(sender As Object, e As EventArgs) Handles chkMP.CheckedChanged

        If chkMP.Checked = True Then

            txtMPIni.Enabled = 1
            txtMPFin.Enabled = 1
            btnMPIni.Enabled = 1
            btnMPFin.Enabled = 1

        Else
            txtMPIni.Enabled = 0
            txtMPFin.Enabled = 0
            btnMPIni.Enabled = 0
            btnMPFin.Enabled = 0

            ' Same reset, using the raw material filter.
            iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")

            Me.llenaFiltroMp()
            incidencia = 0

        End If

    End Sub

    Private Sub chkFechaMov_CheckedChanged(sender As Object, e As EventArgs) Handles chkFechaMov.CheckedChanged

        If chkFechaMov.Checked = True Then

            dtpFechaMovIni.Enabled = 1
            dtpFechaMovFin.Enabled = 1

        Else
            dtpFechaMovIni.Enabled = 0
            dtpFechaMovFin.Enabled = 0

            ' Like the order dates, the movement dates go back to now when their filter is off.
            dtpFechaMovIni.Value = Date.Now
            dtpFechaMovFin.Value = Date.Now

        End If

    End Sub

    Private Sub btnFolioIni_Click(sender As Object, e As EventArgs) Handles btnFolioIni.Click

        Dim gCodOPFil As String
        Dim gIdOPFil As String
        Dim dtOPFil As New DataTable

        ' The AdminPAQ connection uses IIF and checks only for an empty seriedoc; the other branch
        ' uses CASE and also treats NULL as empty. Both build Codigo from orden and folio, then
        ' "->" and tipodoc, then "_" and seriedoc when there is a series. Example: orden 12, folio
        ' 'A', tipodoc 'OP', no series gives "12A->OP". Rows are limited to seccion=1 and
        ' padre='0' and sorted by ident.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            dtOPFil = iCLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador", "planea_produccion pp", "where pp.seccion=1 AND pp.padre='0' order by pp.ident asc", 0).Tables(0)
        Else
            dtOPFil = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador", "planea_produccion pp", "where pp.seccion=1 AND pp.padre='0' order by pp.ident asc", 0).Tables(0)
        End If

        ICLSConfiguraControl.BuscaF3(txtFolioIni, 0, 5, dtOPFil)
        ' BuscaF3 returns control here, and the chosen row is read from FrmGen002_Busquedas's
        ' shared fields. An empty code means nothing was picked, so the text boxes keep their
        ' values.
        gCodOPFil = Trim(FrmGen002_Busquedas.GCodigo)
        gIdOPFil = Trim(FrmGen002_Busquedas.Gidentificador)

        If gCodOPFil <> "" Then

            txtFolioIni.Text = gCodOPFil
            txtFolioIniId.Text = gIdOPFil

            ' The order check runs only when the other end is filled. It compares the hidden
            ' Identificador values, not the displayed codes. A blank end id counts as 999999999
            ' and a blank start id as 0, so a missing id never raises the error. Example: start id
            ' 40, end id 25 gives 25 < 40, so the message is shown.
            If txtFolioFin.Text <> "" Then
                If CInt(IIf(txtFolioFinId.Text <> "", txtFolioFinId.Text, 999999999)) < CInt(IIf(txtFolioIniId.Text <> "", txtFolioIniId.Text, 0)) Then

                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El folio final no puede ser menor al inicial")

                    ' Records the invalid range in the form-level flag; a valid pick or unchecking
                    ' the range sets it back to 0.
                    incidencia = 1

                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")
                    incidencia = 0
                End If
            End If

        End If

    End Sub

    Private Sub btnFolioFin_Click(sender As Object, e As EventArgs) Handles btnFolioFin.Click

        Dim gCodOPFil As String
        Dim gIdOPFil As String
        Dim dtOPFil As New DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            ' Same folio query as the start button, so both ends pick from the same list.
            dtOPFil = iCLSdevuelveDts.DevuelveDTS("distinct IIF(pp.seriedoc='',RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)),RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc))) as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador", "planea_produccion pp", "where pp.seccion=1 AND pp.padre='0' order by pp.ident asc", 0).Tables(0)
        Else
            dtOPFil = iCLSdevuelveDts.DevuelveDTS("distinct CASE WHEN (pp.seriedoc='' or pp.seriedoc IS NULL) THEN RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc)) ELSE RTRIM(LTRIM(STR(pp.orden)+pp.folio))+'->'+RTRIM(LTRIM(pp.tipodoc))+'_'+RTRIM(LTRIM(pp.seriedoc)) END as Codigo, pp.cnombrep01 as Descripcion, pp.ident as Identificador", "planea_produccion pp", "where pp.seccion=1 AND pp.padre='0' order by pp.ident asc", 0).Tables(0)
        End If

        ' Only the third argument differs from the start button's BuscaF3 call; the target is the
        ' end text box.
        ICLSConfiguraControl.BuscaF3(txtFolioFin, 0, 2, dtOPFil)
        gCodOPFil = Trim(FrmGen002_Busquedas.GCodigo)
        gIdOPFil = Trim(FrmGen002_Busquedas.Gidentificador)

        If gCodOPFil <> "" Then

            txtFolioFin.Text = gCodOPFil
            txtFolioFinId.Text = gIdOPFil

            If txtFolioIni.Text <> "" Then
                ' The same comparison as the start button, now run after the end is chosen and
                ' only if a start is already present.
                If CInt(IIf(txtFolioFinId.Text <> "", txtFolioFinId.Text, 999999999)) < CInt(IIf(txtFolioIniId.Text <> "", txtFolioIniId.Text, 0)) Then

                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El folio final no puede ser menor al inicial")

                    incidencia = 1

                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")
                    incidencia = 0
                End If
            End If

        End If

    End Sub

    Private Sub btnProdPadreIni_Click(sender As Object, e As EventArgs) Handles btnProdPadreIni.Click

        Dim gCodOPFil As String
        Dim gIdOPFil As String
        Dim dtOPFil As New DataTable

        If OdbConnection.sTipoSistema = "AdminPAQ" Then

            ' Lists each distinct product used as a parent (seccion 1, padre '0') in planning. The
            ' AdminPAQ branch joins mgw10005 with its column names; the other joins admProductos.
            ' The Codigo, Descripcion and Identificador aliases match the folio query, so BuscaF3
            ' reads both the same way.
            dtOPFil = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOP01 as Codigo, p.CNOMBREP01 as Descripcion, p.CIDPRODU01 as Identificador", "planea_produccion pp inner join mgw10005 p on pp.idprodu01 = p.CIDPRODU01", "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODU01 asc", 2).Tables(0)
        Else
            dtOPFil = iCLSdevuelveDts.DevuelveDTS("distinct p.CCODIGOPRODUCTO as Codigo, p.CNOMBREPRODUCTO as Descripcion, p.CIDPRODUCTO as Identificador", "planea_produccion pp inner join admProductos p on pp.idprodu01 = p.CIDPRODUCTO", "where pp.seccion = 1 and pp.padre='0' order by p.CIDPRODUCTO asc", 0).Tables(0)
        End If

        ICLSConfiguraControl.BuscaF3(txtProdPadreIni, 22, 15, dtOPFil)
        gCodOPFil = Trim(FrmGen002_Busquedas.GCodigo)
        gIdOPFil = Trim(FrmGen002_Busquedas.Gidentificador)

        If gCodOPFil <> "" Then

            txtProdPadreIni.Text = gCodOPFil
            txtProdPadreIniId.Text = gIdOPFil

            If txtProdPadreFin.Text <> "" Then
                ' The comparison uses product ids from the product table, so the order follows
                ' those ids and not the alphabetical order of the codes.
                If CInt(IIf(txtProdPadreFinId.Text <> "", txtProdPadreFinId.Text, 999999999)) < CInt(IIf(txtProdPadreIniId.Text <> "", txtProdPadreIniId.Text, 0)) Then

                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "El producto final no puede ser menor al inicial")

                    incidencia = 1

                Else
                    iCLSLlenaControl.Mensaje(Me.LblInfo, Me.PicMsg, "")
                    incidencia = 0
                End If
            End If

        End If

    End Sub

End Class
