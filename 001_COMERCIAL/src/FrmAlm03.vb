''' <summary>
''' Windows form for changing production-tracking warehouse movements. The user picks one of four
''' movement types, chooses a concept and then a document, reviews the document's line items in a
''' grid, and can then change quantities, delete one line or delete the whole document. buscaTipo
''' fills the shared OdbConnection search globals and stores the chosen concept in serie and idMov1.
''' folio or txtOrdP_LostFocus then set idDocto and call llenaGrid, which also stores row keys
''' (idplanea, Cvalant, lote2, idmov, idAlm1, idProd1) in the grid. Saving runs movimientoPT and
''' movimientoMP to compute new balances, and modificacion writes them through the SDK and the local
''' tables. buscaCerrarOrd blocks changes when a line's production order is closed.
''' </summary>
Public Class FrmAlm03
    ''' <summary>
    ''' Helper instances used by every handler. They are created once with the form and shared by
    ''' all its methods.
    ''' </summary>
    Dim iclsDevuelveDts As New CLSdevuelveDts
    Dim iclsLlenaControl As New CLSLlenaControl
    Dim iclsConfiguraControl As New CLSConfiguraControl
    Dim iclsFuncionesSDK As New ClsFuncionesSDK
    Dim iclsManttoTablas As New ClsManttoTablas
    Dim iclsFuncionesTk As New ClsFuncionesTK
    ''' <summary>
    ''' Concept code returned by the concept lookup. buscaTipo compares it against the
    ''' tblconceptostk keys to decide whether the lote2 column is shown.
    ''' </summary>
    Dim serie As String
    ''' <summary>
    ''' Concept identifier chosen in buscaTipo. It is concatenated into the document filters in
    ''' folio, txtOrdP_LostFocus and tsbBorrar_Click, so those lookups depend on a type having been
    ''' chosen first.
    ''' </summary>
    Dim idMov1 As String
    ''' <summary>
    ''' Identifier of the loaded document, set by folio or txtOrdP_LostFocus. llenaGrid uses it to
    ''' select movements, and modificacion uses it to toggle the document's Cimpreso flag.
    ''' </summary>
    Dim idDocto As Long
    ''' <summary>
    ''' Quantity a row had before the edit. It is read by movimientoPT and movimientoMP to compute
    ''' the difference ValNue - ValAnt.
    ''' </summary>
    Dim ValAnt As Double
    ''' <summary>
    ''' Quantity after the edit. tsbAceptar_Click reloads both ValAnt and ValNue from the grid for
    ''' each row, so the values set by the edit events only last until a save.
    ''' </summary>
    Dim ValNue As Double
    ''' <summary>
    ''' Difference between the new and old quantity, as computed inside movimientoPT.
    ''' </summary>
    Dim cantidad As Double
    ''' <summary>
    ''' Runs when the window handle goes away. The Disposing checks keep Dispose and Close from
    ''' being called again while disposal is already under way.
    ''' </summary>
    Private Sub FrmAlm03_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
        End If
        BackgroundWorker1.Dispose()
        If Not Disposing Then Me.Dispose()
        If Not Disposing Then Me.Close()
    End Sub
    ''' <summary>
    ''' Prepares the form, then locks its controls and starts the background worker. The controls
    ''' stay locked until BackgroundWorker1_RunWorkerCompleted unlocks them.
    ''' </summary>
    Private Sub FrmAlm03_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
        End If
        iclsConfiguraControl.InicializaForm(Me, "Modificación seguimiento Producción")
        Me.BackColor = System.Drawing.SystemColors.Control

        ' These four texts are compared literally in buscaTipo, including the two spaces after
        ' "Salida". Changing one here requires the same change there, otherwise no tipoMovimiento
        ' is assigned.
        cmbTipo.Items.Add("Registro de Entrada <<Producto Terminado>>")
        cmbTipo.Items.Add("Registro de Salida  <<Producto Terminado>>")
        cmbTipo.Items.Add("Registro de Entrada <<Insumos>>")
        cmbTipo.Items.Add("Registro de Salida  <<Insumos>>")
        ' Preselecting the first item guarantees cmbTipo.Text matches one of the buscaTipo
        ' branches.
        cmbTipo.SelectedIndex = 0

        iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg)
        ' The first call resets the message area and the second shows the wait notice while the
        ' worker runs.
        iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "Espere un momento... Proceso activo")
        iclsLlenaControl.BloqueaControl(Me, True)
        Me.BackgroundWorker1.RunWorkerAsync()
    End Sub
    Private Sub llenarTablas()

        Dim sConsulta As String = ""
        Dim filtro1 As String = ""
        Dim filtro2 As String = ""

    End Sub
    ''' <summary>
    ''' Runs on a worker thread, so nothing called from here may touch form controls. All UI work is
    ''' left to RunWorkerCompleted.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        Call llenarTablas()
    End Sub
    ''' <summary>
    ''' Back on the UI thread, this clears the wait notice and unlocks the form. It then disables
    ''' TxtTipo again, so the movement type can only be filled through the lookup button.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        Try
            iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg)
            iclsLlenaControl.BloqueaControl(Me, False)
            TxtTipo.Enabled = False

        Catch exc As Exception
            MessageBox.Show(exc.Message)
        End Try
    End Sub
    ''' <summary>
    ''' After the concept lookup, focus moves to the folio box so the document can be picked next.
    ''' </summary>
    Private Sub btnTipoMov_Click(sender As Object, e As EventArgs) Handles btnTipoMov.Click
        buscaTipo()
        txtOrdP.Focus()
    End Sub


    ''' <summary>
    ''' Configures the OdbConnection globals (displayed fields, table, identifier field and
    ''' condition) that the lookup form reads. It then opens that lookup and copies back its
    ''' description, code and identifier. Column names come in two spellings, selected by
    ''' OdbConnection.sTipoSistema.
    ''' </summary>
    Private Sub buscaTipo()
        Try
            Dim mov1 As String
            Dim Mov2 As String
            If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                OdbConnection.GCampo1 = "Ccodigoc01"
                OdbConnection.GCampo2 = "Cnombrec01"
                OdbConnection.Gtabla = "Mgw10006"
                OdbConnection.GCampo3 = "Cidconce01"
            Else
                OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
                OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                OdbConnection.Gtabla = "admConceptos"
                OdbConnection.GCampo3 = "CIDCONCEPTODOCUMENTO"
            End If
            ' Maps the combo text to the tipoMovimiento string that every later method branches
            ' on. The spellings differ in case ("EntradaPT" but "salidaPT"), and all comparisons
            ' are exact. If no text matches, the previous tipoMovimiento stays in effect.
            If cmbTipo.Text = "Registro de Entrada <<Producto Terminado>>" Then
                OdbConnection.tipoMovimiento = "EntradaPT"
            ElseIf cmbTipo.Text = "Registro de Salida  <<Producto Terminado>>" Then
                OdbConnection.tipoMovimiento = "salidaPT"
            ElseIf cmbTipo.Text = "Registro de Entrada <<Insumos>>" Then
                OdbConnection.tipoMovimiento = "EntradaMP"
            ElseIf cmbTipo.Text = "Registro de Salida  <<Insumos>>" Then
                OdbConnection.tipoMovimiento = "salidaMP"
            End If
            ' Reset so the tblconceptostk lookups below use only values set by the matching
            ' branch.
            mov1 = ""
            Mov2 = ""

            ' In each branch, ElaboraFiltro returning "0" means no concept filter, so only the
            ' document-type condition is kept. Every condition ends in a dangling "AND ", so it is
            ' only valid once more text is appended after it; keep that shape when editing.
            If OdbConnection.tipoMovimiento = "EntradaPT" Then

                Dim admconceptos As String
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    admconceptos = iclsLlenaControl.ElaboraFiltro(1, "Ccodigoc01", "'", "")
                Else
                    admconceptos = iclsLlenaControl.ElaboraFiltro(1, "CCODIGOCONCEPTO", "", "")
                End If

                If admconceptos <> "0" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND Ciddocum01 = 32 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND CIDDOCUMENTODE = 32 AND "
                    End If
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE Ciddocum01 = 32 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 32 AND "
                    End If
                End If
                ' Entry types use the tblconceptostk idents 7 and 8, and exit types use 9 and 10.
                ' They are read a few lines below to decide whether lot information is shown.
                mov1 = "7"
                Mov2 = "8"
            ElseIf OdbConnection.tipoMovimiento = "salidaPT" Then

                Dim admconceptos As String
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    admconceptos = iclsLlenaControl.ElaboraFiltro(2, "Ccodigoc01", "'", "")
                Else
                    admconceptos = iclsLlenaControl.ElaboraFiltro(2, "CCODIGOCONCEPTO", "", "")
                End If

                If admconceptos <> "0" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND Ciddocum01 = 33 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND CIDDOCUMENTODE = 33 AND "
                    End If
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE Ciddocum01 = 33 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 33 AND "
                    End If
                End If
                mov1 = "9"
                Mov2 = "10"

            ElseIf OdbConnection.tipoMovimiento = "EntradaMP" Then
                Dim admconceptos As String
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    ' Unlike the other three branches, this one passes FrmPrincipal.Susuario as
                    ' the first argument and uses the quote character for both table layouts.
                    admconceptos = iclsLlenaControl.ElaboraFiltro(FrmPrincipal.Susuario, "Ccodigoc01", "'", "")
                Else
                    admconceptos = iclsLlenaControl.ElaboraFiltro(FrmPrincipal.Susuario, "CCODIGOCONCEPTO", "'", "")
                End If

                If admconceptos <> "0" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND Ciddocum01 = 32 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND CIDDOCUMENTODE = 32 AND "
                    End If
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE Ciddocum01 = 32 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 32 AND "
                    End If
                End If
                mov1 = "7"
                Mov2 = "8"
            ElseIf OdbConnection.tipoMovimiento = "salidaMP" Then
                Dim admconceptos As String
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    admconceptos = iclsLlenaControl.ElaboraFiltro(4, "Ccodigoc01", "'", "")
                Else
                    admconceptos = iclsLlenaControl.ElaboraFiltro(4, "CCODIGOCONCEPTO", "", "")
                End If

                If admconceptos <> "0" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND Ciddocum01 = 33 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE " & admconceptos & " AND CIDDOCUMENTODE = 33 AND "
                    End If
                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        OdbConnection.GCondicion = "WHERE Ciddocum01 = 33 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 33 AND "
                    End If
                End If
                mov1 = "9"
                Mov2 = "10"
            End If


            ' Opens the lookup over the globals set above. Its results come back through the
            ' shared fields of FrmGen002_Busquedas.
            iclsConfiguraControl.BuscaF3(TxtTipo, 0, 1, Nothing)
            iclsLlenaControl.limpiarControl(Me, True)
            txtOrdP.Enabled = False
            TxtTipo.Text = FrmGen002_Busquedas.GDescripcion
            serie = FrmGen002_Busquedas.GCodigo
            ' idMov1 stays a string because it is only ever concatenated into SQL text.
            idMov1 = FrmGen002_Busquedas.Gidentificador

            ' Example: for an entry type, these two reads return the clave of the rows with ident
            ' 7 and 8 (ctipodoc 1000). If the chosen concept code equals either, the lote2 column
            ' is shown and descrip is widened to 390; otherwise lote2 is hidden and descrip is
            ' 275.
            Dim clave1 As String = Trim(iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=" & mov1, "S"))
            Dim clave2 As String = Trim(iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ctipodoc=1000 AND ident=" & Mov2, "S"))
            If serie = clave1 Or serie = clave2 Then
                lote2.Visible = True
                descrip.Width = 390
            Else
                lote2.Visible = False
                descrip.Width = 275
            End If
            ' The date comes from the server rather than the local clock, and the box is locked so
            ' it cannot be edited.
            TxtFecha.Text = Format(iclsLlenaControl.FechaServer(), "dd/MM/yyyy")
            TxtFecha.Enabled = False

            iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        folio()
    End Sub

    ''' <summary>
    ''' Requires TxtTipo to be filled, which only buscaTipo does. It builds a lookup of documents of
    ''' concept idMov1 dated from dtpModif up to now, lets the user pick one, and loads its lines
    ''' unless the document is classed as administrative.
    ''' </summary>
    Private Sub folio()
        Try
            iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg)
            If Not (TxtTipo.Text = "") Then
                ' The range runs from the date picker value up to the current moment.
                Dim fecha1 As DateTime = dtpModif.Value
                Dim fecha2 As DateTime

                fecha2 = Now

                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    OdbConnection.GCampo1 = "alltrim(str(Cfolio))"
                    OdbConnection.GCampo2 = "Cnombrec01"
                    OdbConnection.Gtabla = "Mgw10008 INNER JOIN Mgw10006 ON Mgw10008.CidConce01 = Mgw10006.Cidconce01 "

                    OdbConnection.GCampo3 = "Mgw10008.Ciddocum01"
                    ' The format string copies the braces and caret literally, producing a strict
                    ' date literal for the older table layout. The other layout uses quoted
                    ' yyyyMMdd text instead.
                    OdbConnection.GCondicion = "WHERE Mgw10008.CidConce01 = " & idMov1 & " AND Cfecha Between " & fecha1.ToString("{^yyyy/MM/dd}") & " AND " & fecha2.ToString("{^yyyy/MM/dd}") & " AND "
                Else
                    OdbConnection.GCampo1 = "RTRIM(LTRIM(str(Cfolio)))"
                    OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                    OdbConnection.GCampo3 = "Mgw10008.CIDDOCUMENTO"
                    ' The aliases Mgw10008 and Mgw10006 are kept, so GCampo3 can use the same
                    ' prefix for both layouts.
                    OdbConnection.Gtabla = "admDocumentos Mgw10008 INNER JOIN admConceptos Mgw10006 ON Mgw10008.CIDCONCEPTODOCUMENTO = Mgw10006.CIDCONCEPTODOCUMENTO"
                    OdbConnection.GCondicion = "WHERE Mgw10008.CIDCONCEPTODOCUMENTO = " & idMov1 & " AND Cfecha Between '" & fecha1.ToString("yyyyMMdd") & "' AND '" & fecha2.ToString("yyyyMMdd") & "' AND "
                End If

                iclsConfiguraControl.BuscaF3(txtOrdP, 0, 1, Nothing)
                ' An empty code means the lookup was closed without a choice, and nothing else
                ' changes.
                If FrmGen002_Busquedas.GCodigo <> "" Then
                    txtOrdP.Text = FrmGen002_Busquedas.GCodigo
                    idDocto = CLng(FrmGen002_Busquedas.Gidentificador)
                    ' Key text looked for in the movements' extra text to tell tracking documents
                    ' from administrative ones.
                    Dim clave As String = iclsDevuelveDts.DevuelveValor("Clave", "tblconceptostk", "WHERE ident=3 AND Ctipodoc=1000", "S").Trim
                    Dim cdatodocumentos As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        cdatodocumentos = iclsDevuelveDts.DevuelveValor("ctextoex01", "mgw10010", "WHERE Ciddocum01=" & idDocto & "AND ctextoex01 like '%" & clave & "%' OR ctextoex01 like '%X%'", "S").Trim
                    Else
                        cdatodocumentos = iclsDevuelveDts.DevuelveValor("CTEXTOEXTRA1", "admMovimientos", "WHERE CIDDOCUMENTO=" & idDocto & "AND CTEXTOEXTRA1 like '%" & clave & "%' OR CTEXTOEXTRA1 like '%X%'", "S").Trim
                    End If
                    ' The string "NULL" is what the code treats as "no row found" from
                    ' DevuelveValor. In that case the document is reported as administrative and
                    ' the grid is left as it was.
                    If cdatodocumentos <> "NULL" Then
                        llenaGrid()
                    Else
                        MsgBox("Es un movimiento administrativo y no se puede hacer modificaciones", MsgBoxStyle.Information)
                    End If
                End If

            Else
                ' The missing type is reported in the message area, and focus goes there so
                ' picMsg_LostFocus can clear it later.
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "Debe selecionar el tipo de movimiento", 6)
                picMsg.Focus()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Loads every movement of idDocto, joined to its product and warehouse, into DgvMovAlmacen.
    ''' The row fields are read by position (0 product code, 1 name, 2 warehouse id, 4 warehouse
    ''' name, 5 units, 6 extra text 1, 7 movement id, 8 product id, 9 extra amount 3, 10 extra text
    ''' 2). Reordering either select list breaks the mapping.
    ''' </summary>
    Private Sub llenaGrid()
        Dim registros As DataTable
        Dim ri As Integer
        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
            registros = iclsDevuelveDts.DevuelveDTS("M5.Ccodigop01,M5.Cnombrep01,M3.Cidalmacen,M3.Ccodigoa01,M3.Cnombrea01,M10.CUnidades,M10.Ctextoex01,M10.Cidmovim01,M5.Cidprodu01,M10.Cimporte03,M10.Ctextoex02,M10.Cimporte03", "Mgw10008 as M8 INNER JOIN Mgw10010 as M10 ON M8.Ciddocum01=M10.Ciddocum01 INNER JOIN Mgw10005 as M5 ON M10.Cidprodu01=M5.Cidprodu01 INNER JOIN Mgw10003 as M3 ON M10.Cidalmacen=M3.Cidalmacen", "WHERE M8.Ciddocum01=" & idDocto, 4).Tables(0)
        Else
            registros = iclsDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO,M5.CNOMBREPRODUCTO,M3.Cidalmacen,M3.CCODIGOALMACEN,M3.CNOMBREALMACEN,M10.CUnidades,M10.CTEXTOEXTRA1,M10.CIDMOVIMIENTO,M5.CIDPRODUCTO,M10.CIMPORTEEXTRA3,M10.CTEXTOEXTRA2,M10.CIMPORTEEXTRA3", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO INNER JOIN admProductos M5 ON M10.CIDPRODUCTO=M5.CIDPRODUCTO INNER JOIN admAlmacenes M3 ON M10.Cidalmacen=M3.Cidalmacen", "WHERE M8.CIDDOCUMENTO=" & idDocto, 1).Tables(0)
        End If
        ri = 0
        ' Rows are appended one at a time, and ri tracks the index of the row just added.
        DgvMovAlmacen.Rows.Clear()
        For Each item As DataRow In registros.AsEnumerable
            DgvMovAlmacen.Rows.Add()
            DgvMovAlmacen(0, ri).Value = Trim(item(0))
            DgvMovAlmacen(1, ri).Value = Trim(item(1))
            DgvMovAlmacen(2, ri).Value = Trim(item(4))
            DgvMovAlmacen(3, ri).Value = Trim(item(5))
            ' Shows extra text 1 and extra amount 3 joined by "-->".
            DgvMovAlmacen(4, ri).Value = Trim(item(6)) & "-->" & item(9)
            Dim pro As String = Nothing
            ' idplanea packs the plan reference as "<prefix>-<ident>". For finished product, the
            ' prefix is 1 and the ident comes from Planea_Produccion, whose order, folio, "->" and
            ' tipodoc concatenation must equal the movement's extra text 1.
            If OdbConnection.tipoMovimiento = "EntradaPT" Or OdbConnection.tipoMovimiento = "salidaPT" Then
                pro = iclsDevuelveDts.DevuelveValor("ident", "Planea_Produccion", "WHERE RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio) + '->' + tipodoc) ='" & item(6) & "' AND Idprodu01=" & item(8) & " AND Serie=" & item(9), "S")
                pro = "1-" & pro.Trim

            ElseIf OdbConnection.tipoMovimiento = "EntradaMP" Or OdbConnection.tipoMovimiento = "salidaMP" Then
                ' For inputs, the prefix is extra amount 3 and the ident is whatever follows the
                ' last dash in extra text 2. Example: extra text 2 "L5-AB-42" with amount 3 gives
                ' "3-42".
                pro = item(10).ToString.Substring(item(10).ToString.LastIndexOf("-") + 1)
                pro = item(9) & "-" & pro.Trim
            End If
            DgvMovAlmacen("idplanea", ri).Value = pro
            ' Cvalant keeps the loaded quantity, so tsbAceptar_Click can tell which rows were
            ' edited and by how much.
            DgvMovAlmacen("Cvalant", ri).Value = Trim(item(5))
            DgvMovAlmacen("lote2", ri).Value = Trim(item(10))
            DgvMovAlmacen("idmov", ri).Value = Trim(item(7))
            DgvMovAlmacen("idAlm1", ri).Value = Trim(item(2))
            DgvMovAlmacen("idProd1", ri).Value = Trim(item(8))
            ri = ri + 1
        Next
    End Sub


    ''' <summary>
    ''' Captures the quantity in column 3 of the current row before any cell of that row is edited.
    ''' It also enables deletion, since a row is now selected.
    ''' </summary>
    Private Sub DgvMovAlmacen_CellBeginEdit(sender As Object, e As DataGridViewCellCancelEventArgs) Handles DgvMovAlmacen.CellBeginEdit
        ValAnt = CDbl(DgvMovAlmacen(3, DgvMovAlmacen.CurrentRow().Index).Value)
        tsbEliminar.Enabled = True
    End Sub

    Private Sub DgvMovAlmacen_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvMovAlmacen.CellClick
        ' RowCount is compared with False, which VB treats as zero. The delete button is therefore
        ' enabled only when the grid holds at least one row.
        If DgvMovAlmacen.RowCount = False Then
        Else
            tsbEliminar.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the edited quantity. Non-numeric text makes CDbl throw, and the error is only shown
    ''' in a message box.
    ''' </summary>
    Private Sub DgvMovAlmacen_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvMovAlmacen.CellEndEdit
        Try
            ValNue = CDbl(DgvMovAlmacen(3, DgvMovAlmacen.CurrentRow().Index).Value)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Returns the new production-plan balance for row iPos. It reads the plan ident after the
    ''' first dash of idplanea, takes Ent_prod for tipo "E" or Salida_act otherwise, and adds ValNue
    ''' - ValAnt. A result of zero, whether from rejection, an exception or a real zero balance,
    ''' makes tsbAceptar_Click skip the row.
    ''' </summary>
    Public Function movimientoMP(ByVal tipo As String, ByVal iPos As Integer) As Double

        Try
            'indica la cantidad real en adminpaq
            Dim existenciasAutorizadas, existenciaLote, existenciasProd As Double
            'Obtiene las existencias del acumulado
            existenciasAutorizadas = iclsFuncionesTk.ExistenciasAdmin(DgvMovAlmacen("idProd1", iPos).Value, "cidalmacen=" & DgvMovAlmacen("idAlm1", iPos).Value)
            existenciaLote = 0
            existenciasProd = 0
            Dim sSerie As String = Trim(DgvMovAlmacen("idplanea", iPos).Value)

            ' IndexOf is zero-based but Mid is one-based, hence the +2. Example: "1-57" has its
            ' dash at 1, so Mid starts at position 3 and yields "57".
            sSerie = Mid(sSerie, sSerie.IndexOf("-") + 2)
            If tipo = "E" Then
                existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Ent_prod", "planea_produccion", "WHERE Ident=" & sSerie, "S"))
            Else
                existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident=" & sSerie, "S"))
            End If

            'si es positivo quiere decir que la cantidad aumento y se tiene que quitar la diferencia
            existenciaLote = ValNue - ValAnt
            existenciasAutorizadas = existenciasAutorizadas + existenciaLote
            existenciasProd = existenciasProd + existenciaLote
            ' Negative balances are refused with a message and a return of 0, so no write happens
            ' for this row.
            If existenciasProd < 0 Then
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "No se puede realizar este movimiento, debido a que tendría existencias negativas en LORLEREL i® PRODUCCION")
                picMsg.Focus()
                Return 0
            End If
            movimientoMP = existenciasProd
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, ex.Message, 2)
        End Try
    End Function

    ''' <summary>
    ''' Returns the new lot-accumulator balance for row iPos. It adds ValNue - ValAnt both to the
    ''' acumuladolotestk units for the row's product, lot and warehouse, and to the stock reported
    ''' by ExistenciasAdmin. It refuses with 0 if either result would be negative. Example: lot 30,
    ''' old 10, new 4 gives 24.
    ''' </summary>
    Public Function movimientoPT(ByVal tipo As String, ByVal iPos As Integer) As Double
        Try
            'indica la cantidad real en adminpaq
            Dim existenciasAutorizadas, existenciaLote As Double
            'Obtiene las existencias del acumulado
            existenciasAutorizadas = 0

            Dim sSerie As String = DgvMovAlmacen("lote2", iPos).Value
            ' A missing accumulator row or non-numeric text makes CDbl throw. The Catch then
            ' reports the error, and the function returns 0.
            existenciasAutorizadas = CDbl(iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & DgvMovAlmacen("idProd1", iPos).Value & " AND Lote='" & sSerie & "' AND CidAlmacen=" & DgvMovAlmacen("idAlm1", iPos).Value, "S"))
            existenciaLote = iclsFuncionesTk.ExistenciasAdmin(DgvMovAlmacen("idProd1", iPos).Value, "cidalmacen=" & DgvMovAlmacen("idAlm1", iPos).Value)
            cantidad = ValNue - ValAnt
            'si es positivo quiere decir que la cantidad aumento y se tiene que quitar la diferencia
            existenciasAutorizadas = existenciasAutorizadas + cantidad
            existenciaLote = existenciaLote + cantidad
            If existenciasAutorizadas < 0 Then
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "No se puede realizar este movimiento, debido a que tendria existencias negativas en Renvoro")
                picMsg.Focus()
                Return 0
            End If
            If existenciaLote < 0 Then
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "No se puede realizar este movimiento, debido a que tendria existencias negativas en Adminpaq")
                picMsg.Focus()
                Return 0
            End If
            movimientoPT = existenciasAutorizadas
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, ex.Message, 2)
        End Try
    End Function

    ''' <summary>
    ''' Applies a quantity change. With operacion 2, it first edits the movement through the SDK and
    ''' saves it; any other operacion skips the SDK and counts as success. On success it stores
    ''' existenciaLote in acumuladolotestk and, for tipo 4 or 5, stores existenciasProd in the plan
    ''' tables. Other tipo values only touch the lot accumulator.
    ''' </summary>
    Private Sub modificacion(ByVal valor As Double, ByVal existenciaLote As Double, ByRef existenciasProd As Double, ByVal tipo As Byte, ByRef posAct As Integer, ByRef operacion As Byte)


        Dim cadena As String
        Dim folioNumerico As Int64
        Dim tLlaveDocto As New SDK_ADMW.tLlaveDocto
        Dim encoding As New System.Text.UTF8Encoding
        Dim resp As Long

        ' This holds the movement identifier from the idmov column, which fBuscarIdMovimiento
        ' looks up.
        folioNumerico = DgvMovAlmacen("idmov", posAct).Value
        'inicializamos el SDK
        If operacion = 2 Then
            iclsFuncionesSDK.iniciaSDK()
            resp = SDK_ADMW.fBuscarIdMovimiento(folioNumerico)
            'buscamos los datos del documento y lo colocamos como impreso para poder modificarlo
            If resp = 0 Then
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    iclsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=0 WHERE Ciddocum01=" & idDocto)
                Else
                    iclsManttoTablas.operacion("UPDATE admDocumentos SET Cimpreso=0 WHERE CIDDOCUMENTO=" & idDocto)
                End If
                ' The edit only starts after the flag has been lowered, and the flag is set back
                ' to 1 only inside the successful-edit branch.
                resp = SDK_ADMW.fEditarMovimiento()
                If resp = 0 Then
                    cadena = "Cunidades"
                    resp = SDK_ADMW.fSetDatoMovimiento(cadena, CStr(valor))

                    ' The save result overwrites the fSetDatoMovimiento result, so the check after
                    ' the SDK block reflects the save.
                    resp = SDK_ADMW.fGuardaMovimiento
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        iclsManttoTablas.operacion("UPDATE MGW10008 SET Cimpreso=1 WHERE Ciddocum01=" & idDocto)
                    Else
                        iclsManttoTablas.operacion("UPDATE admDocumentos SET Cimpreso=1 WHERE CIDDOCUMENTO=" & idDocto)
                    End If

                End If
            End If
            ' Closes the SDK session opened above, whether or not the movement was found.
            iclsFuncionesSDK.terminaSDK()
        Else
            resp = 0
        End If
        ' Local tables are only updated when the SDK step succeeded or was skipped; otherwise the
        ' SDK error code is reported.
        If resp = 0 Then
            Dim seguimiento() As String

            ' A negative lot balance is not written, and the accumulator keeps its previous value.
            If existenciaLote >= 0 Then
                ' TextoLiteral doubles any quote in the lot text so it stays inside the SQL string
                ' literal.
                iclsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & existenciaLote & " WHERE Cidprodu01=" & DgvMovAlmacen("idProd1", posAct).Value & " AND Lote='" & TextoLiteral(DgvMovAlmacen("lote2", posAct).Value) & "' AND CidAlmacen=" & DgvMovAlmacen("idAlm1", posAct).Value)

            End If

            ReDim seguimiento(2)
            ' Split replaces the array sized by ReDim, so its length follows the number of
            ' dash-separated parts. Example: "1-57" gives {"1","57"}, where index 1 is the plan
            ' ident.
            seguimiento = Split(DgvMovAlmacen("idplanea", posAct).Value, "-")

            If tipo = 4 Then
                iclsManttoTablas.operacion("UPDATE planea_produccion SET Ent_prod =" & existenciasProd & " WHERE Ident =" & seguimiento(1))
                ' If the plan order is marked closed (Estado "1"), it is reopened with Estado 0
                ' and an empty close date. The blank-date syntax differs by table layout.
                If iclsDevuelveDts.DevuelveValor("Estado", "planea_produccion", " WHERE Ident =" & seguimiento(1), "S").Trim = "1" Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre =CTOD('    /  /  ') WHERE Ident =" & seguimiento(2))
                        Else
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre='' WHERE Ident =" & seguimiento(2))
                        End If
                    Else
                        iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre='' WHERE Ident =" & seguimiento(2))
                    End If

                End If
            ElseIf tipo = 5 Then
                ' seguimiento(0) is text compared with a number, so VB converts it. A prefix of 1
                ' updates planea_produccion; any other prefix updates planeaseries.
                If seguimiento(0) = 1 Then
                    iclsManttoTablas.operacion("UPDATE planea_produccion SET Salida_act =" & existenciasProd & " WHERE Ident =" & seguimiento(1))
                    If iclsDevuelveDts.DevuelveValor("Estado", "planea_produccion", " WHERE Ident =" & seguimiento(1), "S").Trim = "1" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre =CTOD('    /  /  ') WHERE Ident =" & seguimiento(2))
                        Else
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre ='' WHERE Ident =" & seguimiento(2))
                        End If
                    End If
                Else
                    iclsManttoTablas.operacion("UPDATE planeaseries SET Salida_act =" & existenciasProd & " WHERE Ident =" & seguimiento(3) & " AND idprodu01=" & DgvMovAlmacen(2, posAct).Value)

                    If iclsDevuelveDts.DevuelveValor("Estado", "planea_produccion", " WHERE Ident =" & seguimiento(7), "S").Trim = "1" Then
                        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre =CTOD('    /  /  ') WHERE Ident =" & seguimiento(2))
                        Else
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET Estado=0,fcierre ='' WHERE Ident =" & seguimiento(2))
                        End If

                    End If
                End If
            End If
        Else
            MensajeError(resp)
        End If

    End Sub

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal. Example: A'B becomes
    ''' A''B. Convert.ToString turns Nothing into an empty string.
    ''' </summary>
    Private Function TextoLiteral(ByVal valor As Object) As String
        Return Convert.ToString(valor).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Saves every edited row. It refuses everything if any line's plan order is closed. For each
    ''' row, it reloads old and new quantities, skips unchanged rows, computes balances for the
    ''' current tipoMovimiento, and calls modificacion only when the controlling balance is
    ''' positive.
    ''' </summary>
    Private Sub tsbAceptar_Click(sender As Object, e As EventArgs) Handles tsbAceptar.Click
        Try
            Dim ValorPT, ValorMP As Double
            If Me.DgvMovAlmacen.RowCount > 0 Then
                If buscaCerrarOrd() = 1 Then
                    MsgBox("No se pueden modificar las partidas del documento por que se ha cerrado la orden de producción", vbApplicationModal + vbOKOnly)
                    Exit Sub
                End If
                ' Disabled during the loop to prevent a second click; it is re-enabled after the
                ' loop.
                Me.tsbAceptar.Enabled = False
                ' Clearing the message first lets the check after the loop detect whether any step
                ' reported a problem.
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg)
                Me.Refresh()
                Dim nR As Integer = Me.DgvMovAlmacen.RowCount - 1
                For i As Integer = 0 To nR Step 1
                    ValNue = CDbl(Me.DgvMovAlmacen(3, i).Value)
                    ValAnt = CDbl(Me.DgvMovAlmacen("Cvalant", i).Value)
                    ' The two cell values are compared as objects, so a row whose quantity was
                    ' typed back to its loaded value counts as unchanged.
                    If Me.DgvMovAlmacen(3, i).Value <> Me.DgvMovAlmacen("Cvalant", i).Value Then
                        If OdbConnection.tipoMovimiento = "EntradaPT" Then
                            ValorPT = movimientoPT("E", i)
                            ValorMP = movimientoMP("E", i)
                            ' Finished-product rows also need ValorMP, since the plan balance is
                            ' passed through modificacion's existenciasProd parameter.
                            If ValorPT > 0 Then modificacion(ValNue, ValorPT, ValorMP, 2, i, 2)
                        ElseIf OdbConnection.tipoMovimiento = "salidaPT" Then
                            ValorPT = movimientoPT("S", i)
                            ValorMP = movimientoMP("S", i)
                            If ValorPT > 0 Then modificacion(ValNue, ValorPT, ValorMP, 3, i, 2)

                        ElseIf OdbConnection.tipoMovimiento = "EntradaMP" Then
                            ValorMP = movimientoMP("E", i)
                            ' Input rows pass 0 as the lot balance.
                            If ValorMP > 0 Then modificacion(ValNue, 0, ValorMP, 4, i, 2)
                        ElseIf OdbConnection.tipoMovimiento = "salidaMP" Then
                            ValorMP = movimientoMP("S", i)
                            If ValorMP > 0 Then modificacion(ValNue, 0, ValorMP, 5, i, 2)
                        End If

                    End If

                Next
                ' The success notice appears only if no computation or SDK step left a message
                ' during the loop, so an earlier warning is not hidden.
                If LblInfo.Text = "" Then iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "la operación se realizó de forma exitosa", 6)
                picMsg.Focus()
                tsbAceptar.Enabled = True
                Me.Refresh()
            Else
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "No hay datos cargados", 4)
                picMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub tsbSalir_Click(sender As Object, e As EventArgs) Handles tsbSalir.Click
        'Eliminamos nuestro recurso y objetos correspondientes...
        BackgroundWorker1.Dispose()
        ' Closing the form also triggers FrmAlm03_HandleDestroyed.
        Me.Close()

    End Sub


    Private Sub DgvMovAlmacen_LostFocus(sender As Object, e As EventArgs) Handles DgvMovAlmacen.LostFocus
        ' Leaving the grid disables deletion; CellClick or CellBeginEdit enable it again.
        tsbEliminar.Enabled = False


    End Sub

    ''' <summary>
    ''' Deletes the current line. It refuses when its plan order (prefix 1) is closed. Otherwise it
    ''' reverses the line's effect through ajustePrinovio, deletes the movement row from the table
    ''' and removes the grid row. ajustePrinovio must run before RemoveAt, since it reads that row's
    ''' cells.
    ''' </summary>
    Private Sub tsbEliminar_Click(sender As Object, e As EventArgs) Handles tsbEliminar.Click
        Try
            Dim strSerie As String
            Dim tipo1 As String
            Dim seguimiento As String
            Dim estado As String

            strSerie = DgvMovAlmacen("idplanea", DgvMovAlmacen.CurrentRow().Index).Value
            ' Example: "1-57" gives tipo1 = Mid(s,1,1) = "1", and seguimiento, taken after the
            ' last dash, is "57".
            tipo1 = Mid(strSerie, 1, strSerie.IndexOf("-"))

            seguimiento = Mid(strSerie, strSerie.LastIndexOf("-") + 2)
            ' The string-to-number comparisons rely on VB's implicit conversion.
            If tipo1 = 1 Then
                estado = iclsDevuelveDts.DevuelveValor("Estado", "planea_produccion", "WHERE Ident=" & seguimiento, "S").Trim
                If estado = 1 Then
                    MsgBox("La partida seleccionada no se puede eliminar ya que su orden de producción ha sido cerrada", vbInformation)
                    Exit Sub
                End If
            End If
            If MsgBox("Deseas eliminar la partida seleccionada", vbYesNo + vbQuestion) = vbYes Then
                'Actualizamos la cantidad en acumuladolotes,planea_produccion y planeaseries
                ajustePrinovio(DgvMovAlmacen.CurrentRow().Index, 2)
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    iclsManttoTablas.operacion("DELETE FROM MGW10010 WHERE Cidmovim01=" & DgvMovAlmacen("idmov", DgvMovAlmacen.CurrentRow().Index).Value)
                Else
                    iclsManttoTablas.operacion("DELETE FROM admMovimientos WHERE CIDMOVIMIENTO=" & DgvMovAlmacen("idmov", DgvMovAlmacen.CurrentRow().Index).Value)
                End If
                DgvMovAlmacen.Rows.RemoveAt(DgvMovAlmacen.CurrentRow().Index)
            End If
            tsbEliminar.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the lot and plan balances as if the row's quantity were removed, then calls
    ''' modificacion with a quantity of 0. With bOperacion 2, the SDK sets the movement to zero;
    ''' with 3, the SDK step is skipped because the document was already deleted. Example: lot 50
    ''' and an entry row of 12 give 38.
    ''' </summary>
    Private Sub ajustePrinovio(ByRef posRen As Integer, ByRef bOperacion As Byte)
        Dim existenciasProd As Double = 0
        Dim cantidadLote As Double = 0
        Dim cantidadAcumulados As Double = 0
        Dim sEdoCuenta As String = ""
        Dim controles() As String
        ReDim controles(5)
        sEdoCuenta = iclsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & DgvMovAlmacen("idProd1", posRen).Value & " AND Lote='" & DgvMovAlmacen("lote2", posRen).Value & "' AND CidAlmacen=" & DgvMovAlmacen("idAlm1", posRen).Value, "S")
        ' A missing accumulator row counts as a lot balance of zero.
        If sEdoCuenta = "NULL" Then
            cantidadLote = 0
        Else
            cantidadLote = CDbl(sEdoCuenta)
        End If
        Dim lote2 As String = DgvMovAlmacen("lote2", posRen).Value
        ' controles receives the dash-separated parts of idplanea, replacing the array sized by
        ' ReDim.
        controles = DgvMovAlmacen("idplanea", posRen).Value.ToString.Split(CChar("-"))
        If OdbConnection.tipoMovimiento = "EntradaPT" Then
            ' Removing an entry lowers the lot and Ent_prod; removing an exit raises them.
            cantidadLote = cantidadLote - DgvMovAlmacen(3, posRen).Value
            existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Ent_prod", "planea_produccion", "WHERE Ident=" & controles(1), "S"))
            existenciasProd = existenciasProd - DgvMovAlmacen(3, posRen).Value

            Call modificacion(0, cantidadLote, existenciasProd, 20, posRen, bOperacion)

        ElseIf OdbConnection.tipoMovimiento = "salidaPT" Then
            cantidadLote = cantidadLote + DgvMovAlmacen(3, posRen).Value
            existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Ent_prod", "planea_produccion", "WHERE Ident=" & controles(1), "S"))
            existenciasProd = existenciasProd + DgvMovAlmacen(3, posRen).Value

            Call modificacion(0, cantidadLote, existenciasProd, 21, posRen, bOperacion)


        ElseIf OdbConnection.tipoMovimiento = "EntradaMP" Then
            If controles(3) = 1 Then
                existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident=" & controles(4), "S"))
            Else
                existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Salida_act", "planeaseries", "WHERE Ident=" & controles(2), "S"))
            End If
            existenciasProd = existenciasProd + Me.DgvMovAlmacen(3, posRen).Value
            ' For input entries, modificacion is only called when the rebuilt balance is positive.
            If existenciasProd > 0 Then
                modificacion(0, 0, existenciasProd, 6, posRen, bOperacion)

            End If

        ElseIf OdbConnection.tipoMovimiento = "salidaMP" Then
            If controles(0) = 1 Then
                existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Salida_act", "planea_produccion", "WHERE Ident=" & controles(1), "S"))
            Else
                existenciasProd = CDbl(iclsDevuelveDts.DevuelveValor("Salida_act", "planeaseries", "WHERE Ident=" & controles(2), "S"))
            End If
            existenciasProd = existenciasProd - Me.DgvMovAlmacen(3, posRen).Value
            Call modificacion(0, 0, existenciasProd, 7, posRen, bOperacion)
        End If
    End Sub
    Private Sub txtOrdP_GotFocus(sender As Object, e As EventArgs) Handles txtOrdP.GotFocus
    End Sub
    ''' <summary>
    ''' numeros filters the keystroke. Enter with text sends Tab, which moves focus away and
    ''' triggers txtOrdP_LostFocus to look up the typed folio.
    ''' </summary>
    Private Sub txtOrdP_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtOrdP.KeyPress
        iclsLlenaControl.numeros(e, txtOrdP, 10, 46)
        If e.KeyChar = ControlChars.Cr Then
            If txtOrdP.Text <> "" Then
                System.Windows.Forms.SendKeys.Send("{TAB}")
            End If
        End If
    End Sub
    ''' <summary>
    ''' F3 opens the same document lookup as the folio button.
    ''' </summary>
    Private Sub txtOrdP_KeyUp(sender As Object, e As KeyEventArgs) Handles txtOrdP.KeyUp
        If e.KeyCode = Keys.F3 Then
            folio()
            btnFolio.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Loads the document whose folio was typed, but only if it is dated in the current month. A
    ''' string compared with Nothing is also true when empty, so an empty idMov1 counts as no type
    ''' chosen.
    ''' </summary>
    Private Sub txtOrdP_LostFocus(sender As Object, e As EventArgs) Handles txtOrdP.LostFocus
        If Me.txtOrdP.Text <> "" Then
            Dim registros As DataTable
            If idMov1 = Nothing Then
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "Debes de seleccionar el movimiento", 3)
                Me.picMsg.Focus()
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    registros = iclsDevuelveDts.DevuelveDTS("Ciddocum01,Cfecha", "Mgw10008", "WHERE Cfolio=" & Val(txtOrdP.Text) & " AND Cidconce01=" & idMov1, 2).Tables(0)
                Else
                    registros = iclsDevuelveDts.DevuelveDTS("CIDDOCUMENTO,CFECHA", "admDocumentos", "WHERE Cfolio=" & Val(txtOrdP.Text) & " AND CIDCONCEPTODOCUMENTO=" & idMov1, 1).Tables(0)
                End If
                ' Count is compared with False, meaning zero rows.
                If registros.Rows.Count = False Then
                    iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "El número de folio no existe", 4)
                    Me.picMsg.Focus()
                    DgvMovAlmacen.Rows.Clear()
                Else
                    For Each item As DataRow In registros.AsEnumerable
                        ' Replaces the first two characters of the server date text with "01" to
                        ' get the first day of the month. This assumes the text starts with a
                        ' two-digit day.
                        Dim fechaInfPermitidaInicial As DateTime = "01" & Mid$(CStr(iclsLlenaControl.FechaServer()), 3) 'Ponemos 01 para cubrir todo el mes
                        ' Day 0 of the next month rolls back to the last day of the current month,
                        ' including the year wrap when Month + 1 is 13.
                        Dim fechaInfPermitidaFinal As DateTime = DateSerial(Year(Now), Month(Now) + 1, 0)

                        Dim fecha As String = Trim(item(1).ToString)
                        ' idDocto is set before llenaGrid, which reads it.
                        idDocto = Trim(item(0))
                        If CDate(fecha) >= fechaInfPermitidaInicial And CDate(fecha) <= fechaInfPermitidaFinal Then
                            Call llenaGrid()
                        Else
                            iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "No se puede hacer modificaciones a esté " & "Seguimiento de Producción" & "," & "debido a que no se ecuentra dentro del mes", 2)
                            Me.picMsg.Focus()
                            DgvMovAlmacen.Rows.Clear()
                        End If
                    Next
                End If
            End If
        End If
    End Sub

    Private Sub dtpModif_ValueChanged(sender As Object, e As EventArgs) Handles dtpModif.ValueChanged
        ' The picked date overwrites TxtFecha, converted implicitly to text.
        TxtFecha.Text = dtpModif.Value
    End Sub

    ''' <summary>
    ''' Deletes the whole loaded document through the SDK, unless a line's plan order is closed. On
    ''' success it reverses each row with ajustePrinovio(i, 3). The grid and fields are cleared
    ''' whether or not the SDK succeeded.
    ''' </summary>
    Private Sub tsbBorrar_Click(sender As Object, e As EventArgs) Handles tsbBorrar.Click
        Try
            Dim tLlaveDocto As New SDK_ADMW.tLlaveDocto
            Dim encoding As New System.Text.UTF8Encoding
            Dim resp As Integer


            If Me.DgvMovAlmacen.RowCount > 0 Then
                Dim cCodConcepto As String
                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    cCodConcepto = iclsDevuelveDts.DevuelveValor("Ccodigoc01", "Mgw10006", "WHERE Cidconce01=" & idMov1, "S").Trim
                Else
                    cCodConcepto = iclsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & idMov1, "S").Trim
                End If
                Dim cSerieDocto As String = ""
                tLlaveDocto = Nothing
                If buscaCerrarOrd() = 1 Then
                    MsgBox("Lo sentimos pero el documento no se puede borrar ya que en una de sus partidas ya se cerro la orden de producción", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If
                If MsgBox("Realmente deseas borrar el documento", MsgBoxStyle.Question + vbYesNo) = vbYes Then
                    iclsFuncionesSDK.iniciaSDK()
                    ' The key arrays hold 30 and 20 bytes. GetBytes copies the UTF-8 bytes from
                    ' index 0 and throws if the encoded text does not fit.
                    ReDim tLlaveDocto.aCodConcepto(29)
                    ReDim tLlaveDocto.aSerie(19)
                    encoding.GetBytes(cCodConcepto, 0, cCodConcepto.Length, tLlaveDocto.aCodConcepto, 0)
                    encoding.GetBytes(cSerieDocto, 0, cSerieDocto.Length, tLlaveDocto.aSerie, 0)
                    ' The folio comes straight from txtOrdP, so that box must still hold the
                    ' loaded document's folio.
                    tLlaveDocto.aFolio = CDbl(txtOrdP.Text)
                    resp = SDK_ADMW.fBuscaDocumento(tLlaveDocto)
                    If resp = 0 Then
                        ' The document is marked as not printed before deletion; the result of
                        ' that call is overwritten.
                        resp = SDK_ADMW.fDocumentoImpreso(0)
                        resp = SDK_ADMW.fBorraDocumento()
                        If resp > 0 Then
                            MensajeError(resp)
                        Else
                            For i As Integer = 0 To DgvMovAlmacen.RowCount - 1 Step 1
                                ' Operacion 3 makes modificacion skip the SDK, since the movements
                                ' no longer exist there.
                                Call ajustePrinovio(i, 3)
                            Next
                        End If
                    Else
                        MensajeError(resp)
                    End If
                    DgvMovAlmacen.Rows.Clear()
                    TxtTipo.Text = ""
                    txtOrdP.Text = ""
                    dtpModif.Value = Now
                    iclsFuncionesSDK.terminaSDK()
                End If
            Else
                iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg, "No se ha cargado ningun documento", 5)
                picMsg.Focus()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns 1 if any row's plan record, the part after the first dash of idplanea, has Estado
    ''' "1", and 2 otherwise. An empty grid also returns 2.
    ''' </summary>
    Public Function buscaCerrarOrd() As Byte
        buscaCerrarOrd = 2
        Dim pr As Integer
        Dim sClave As String
        For i As Integer = 0 To DgvMovAlmacen.RowCount - 1 Step 1
            sClave = Me.DgvMovAlmacen("idplanea", i).Value
            pr = sClave.IndexOf("-")
            sClave = Mid(sClave, sClave.IndexOf("-") + 2)
            If iclsDevuelveDts.DevuelveValor("Estado", "planea_produccion", "WHERE Ident = " & sClave, "S").Trim() = "1" Then
                buscaCerrarOrd = 1
                Exit For
            End If
        Next
    End Function
    Private Sub picMsg_LostFocus(sender As Object, e As EventArgs) Handles picMsg.LostFocus
        ' Calling Mensaje with only the label and picture is the reset used throughout, so leaving
        ' the message area clears it.
        iclsLlenaControl.Mensaje(Me.LblInfo, Me.picMsg)
    End Sub

    Private Sub DgvMovAlmacen_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvMovAlmacen.CellContentClick

    End Sub

    ''' <summary>
    ''' Runs each time a cell enters edit mode. The cast throws if a column's editor is not a
    ''' TextBox.
    ''' </summary>
    Private Sub DgvMovAlmacen_EditingControlShowing(ByVal sender As Object, ByVal e As DataGridViewEditingControlShowingEventArgs) Handles DgvMovAlmacen.EditingControlShowing

        ' Referencia la clave del DataGridView cast que envió el evento
        ' hacia una instancia TextBox 

        Dim validar As TextBox = CType(e.Control, TextBox)


        ' Conecta el controlador de eventos para el evento KeyPress 
        AddHandler validar.KeyPress, AddressOf validar_Keypress


    End Sub

    ''' <summary>
    ''' Only keystrokes typed while the current cell is in column 1 go through the numeros filter;
    ''' other columns accept any key.
    ''' </summary>
    Private Sub validar_Keypress(ByVal sender As Object, ByVal e As KeyPressEventArgs)

        Dim columna As Integer = DgvMovAlmacen.CurrentCell.ColumnIndex

        ' Referencia a la celda actual del DataGridView 

        ' Busca la textbox ala que el evento "handler" esta conectado
        ' De esa forma sabemos cual es la columna

        If columna = 1 Then

            iclsLlenaControl.numeros(e, sender, 17, 121)

        End If

    End Sub

    ''' <summary>
    ''' Only the column named "cant" is checked. An empty value sets Cancel, which keeps the cell in
    ''' edit mode until something is entered.
    ''' </summary>
    Private Sub DgvMovAlmacen_CellValidating(ByVal sender As Object, ByVal e As DataGridViewCellValidatingEventArgs) Handles DgvMovAlmacen.CellValidating

        Dim headerText As String =
            DgvMovAlmacen.Columns(e.ColumnIndex).Name

        ' Confirma que las celda haya sido editada por el usuario 
        ' Sale si la celda no pertenece a la columna de cantidad. 
        If headerText <> "cant" Then

            Return

        End If

        ' Confirm that the cell is not empty.
        If String.IsNullOrEmpty(e.FormattedValue.ToString()) Then
            e.Cancel = True
        End If


    End Sub
End Class
