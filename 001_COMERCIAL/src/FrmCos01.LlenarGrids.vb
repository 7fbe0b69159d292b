' Lets the user pick a product that has a production structure, choose which mold structure to
' use, and then fills grids with its cost breakdown. codProd sets the shared search values, runs
' BuscaF3, then stores idProd and either opens the structure panel or reads iIdMolde directly.
' llenarGrids needs idProd, iIdMolde, the quantity and the variable percentage, so a product must
' be chosen first. It gets the structure from EstructuraProducto and hands it to Costos, which
' fills dtcomponet, dtMatPrim and dtEmpaque; it then binds those tables and builds the labor grid
' from _listaProc. Every query is written twice, once for the AdminPAQ schema and once for the
' admProductos schema, chosen by sTipoSistema.
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports Microsoft.VisualBasic.Compatibility
Imports Newtonsoft.Json
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Partial Public Class FrmCos01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each toolbar button opens its form modally, so this form waits until that form closes.
    ''' </summary>
    Private Sub tsbEstandar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbEstandar.Click
        FrmCos02.ShowDialog()
    End Sub

    Private Sub tsbOtroGasto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbOtroGasto.Click
        FrmCos13.ShowDialog()
    End Sub

    Private Sub tsbProrrateo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbProrrateo.Click
        FrmCos14.ShowDialog()
    End Sub

    Private Sub TsbGastos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TsbGastos.Click
        FrmCos06.ShowDialog()
    End Sub
    ''' <summary>
    ''' Any exception from the search or its queries is shown as a message instead of leaving the
    ''' click handler.
    ''' </summary>
    Private Sub cmdF3P_Click(sender As Object, e As EventArgs) Handles cmdF3P.Click
        Try
            codProd()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub codProd()
        ' Both branches join estruc_producto to the active system's product table, so the search
        ' set up for BuscaF3 only offers products that have a structure.
        If sTipoSistema = "AdminPAQ" Then
            GCampo1 = "Ccodigop01"
            GCampo2 = "Cnombrep01"
            GCampo3 = "Cidprodu01"
            Gtabla = "estruc_producto INNER JOIN Mgw10005 ON estruc_producto.idprodu01 = Mgw10005.Cidprodu01"
        Else
            GCampo1 = "CCODIGOPRODUCTO"
            GCampo2 = "CNOMBREPRODUCTO"
            GCampo3 = "CIDPRODUCTO"
            Gtabla = "estruc_producto INNER JOIN admProductos M5 ON estruc_producto.idprodu01 = M5.CIDPRODUCTO"
        End If
        ' padre='0' keeps only top-level structure rows, the same filter the count and mold
        ' queries below use.
        GCondicion = "WHERE padre='0' AND "

        IClsConfiguraControl.BuscaF3(txtCodigoP, 6, 1, Nothing)
        ' String comparison is true for any non-empty code, so an empty or Nothing code skips the
        ' rest.
        If FrmGen002_Busquedas.GCodigo > "" Then
            txtCodigoP.Text = FrmGen002_Busquedas.GCodigo
            txtNombreP.Text = FrmGen002_Busquedas.GDescripcion.Trim
            idProd = CInt(FrmGen002_Busquedas.Gidentificador)
            txtCantidad.Focus()
            ' More than one top-level structure row for the code means several molds, so the panel
            ' opens for the user to choose; with a count of 1 the mold comes from the row flagged
            ' N_optimo=1. For example, a count of 3 shows the panel. Quotes in the code are
            ' doubled so they stay inside the SQL literal.
            If CDbl(ICLSdevuelveDts.DevuelveValor("count(idprodu01)", If(sTipoSistema = "AdminPAQ", "estruc_producto EP inner join Mgw10005 M5 on EP.idprodu01=M5.Cidprodu01", "estruc_producto EP inner join admProductos M5 on EP.idprodu01=M5.CIDPRODUCTO"), "where " & If(sTipoSistema = "AdminPAQ", "Ccodigop01", "CCODIGOPRODUCTO") & "='" & txtCodigoP.Text.Replace("'", "''") & "' and padre='0'", "I")) > 1 Then
                pnlEstructura.Location = New Point(84, 82)
                pnlEstructura.Visible = True
                pnlBuscaProd.Enabled = True
                llenaGridEstructura()
            Else
                iIdMolde = CInt(ICLSdevuelveDts.DevuelveValor("id_molde", "estruc_producto", "where idprodu01=" & idProd & " and N_optimo=1 AND padre='0'", "I"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists each top-level structure of the typed code with its mold and process names, and keeps
    ''' the mold id in the last column.
    ''' </summary>
    Private Sub llenaGridEstructura()
        Dim dtEstructura = ICLSdevuelveDts.DevuelveDTS("cve_molde,MO.nombre,clave,PR.nombre,MO.id_molde", _
                "estruc_producto EP inner join moldes MO  on EP.id_molde=MO.id_molde inner join procesos PR on trim(EP.proceso)=trim(PR.clave) inner join " & If(sTipoSistema = "AdminPAQ", "Mgw10005 PO on EP.idprodu01=PO.Cidprodu01", "admProductos PO on EP.idprodu01=PO.CIDPRODUCTO"), "where " & If(sTipoSistema = "AdminPAQ", "Ccodigop01", "CCODIGOPRODUCTO") & "='" & txtCodigoP.Text.Replace("'", "''") & "' and padre='0'").Tables(0)


        ' Cleared first so choosing another product does not leave the previous rows.
        dgvEstructura.Rows.Clear()
        For i As Integer = 0 To dtEstructura.Rows.Count - 1 Step 1
            dgvEstructura.Rows.Add(dtEstructura(i)(0), dtEstructura(i)(1), dtEstructura(i)(2), dtEstructura(i)(3), My.Resources.Resources.nada, False, dtEstructura(i)(4))

        Next


        ' Called only after the count found more than one structure, so row 0 exists; the first
        ' structure starts selected with the tick image and a checked box.
        dgvEstructura(4, 0).Value = My.Resources.Resources.tick
        dgvEstructura(5, 0).Value = True
    End Sub

    Public Function llenarGrids() As Byte
        Try
            Dim por As Double
            ' The box holds a percentage, so 15 becomes 0.15 for EstructuraProducto, while Costos
            ' below receives the raw 15.
            por = CDbl(txtPorVariable.Text) / 100
            Dim dtProducto As DataTable
            Dim dtEstruc As DataTable
            If sTipoSistema = "AdminPAQ" Then

                dtProducto = ICLSdevuelveDts.DevuelveDTS("CIDPRODU01,Ccodigop01,Cnombrep01,Cdesplie01,ccostoes01", "mgw10005 INNER JOIN Mgw10026 ON  mgw10005.cidunida01 = mgw10026.cidunidad", "").Tables(0)
            Else
                ' Columns are aliased to the AdminPAQ names so the join and Costos read one column
                ' set in either system.
                dtProducto = ICLSdevuelveDts.DevuelveDTS("CIDPRODUCTO as CIDPRODU01,CCODIGOPRODUCTO as Ccodigop01,CNOMBREPRODUCTO as Cnombrep01,CDESPLIEGUE as Cdesplie01,CCOSTOESTANDAR as ccostoes01", "admProductos M5 INNER JOIN admUnidadesMedidaPeso M26 ON  M5.CIDUNIDADBASE = M26.cidunidad", "").Tables(0)
            End If
            dtEstruc = IClsFuncionesTK.EstructuraProducto(idProd, CDbl(txtCantidad.Text), por, iIdMolde)
            ' Return codes are 0 when the grids are filled, 1 when the structure has no rows and 2
            ' when Costos stops (any result but 3). Any exception shows its message and returns the
            ' code set so far.
            llenarGrids = 0
            If dtEstruc.Rows.Count = 0 Then
                llenarGrids = 1
            Else
                Dim result = From estructura In dtEstruc.AsEnumerable()
                             Join producto In dtProducto.AsEnumerable()
                             On estructura!IDPRODU01 Equals producto!CIDPRODU01
                             Where estructura!Nivel = 0
                             Select estructura, producto

                Dim i As Integer = 0
                ' The raw structure is bound before Costos runs, so it stays visible even when
                ' Costos stops.
                DataGridView1.DataSource = dtEstruc
                ' Costos returns 3 when it completes; a stop (0) ends here before any cost grid is bound.
                If IClsFuncionesTK.Costos(dtEstruc, dtProducto, dtcomponet, dtMatPrim, dtEmpaque, CInt(txtDecimal.Text), FormatDateTime(dtpFecha.Value, DateFormat.ShortDate), rdbCostoAdmin.Checked, rdbEstructura.Checked, CDbl(txtPorVariable.Text),
               TabPage1.Text, sFechaCorte, sOrdProdG, CDbl(txtCantidad.Text)) <> 3 Then
                    llenarGrids = 2
                    Exit Function
                End If

                DgvComponentes.DataSource = dtcomponet
                DgvComponentes.Columns(3).Visible = False

                dgvMateriaPrima.DataSource = dtMatPrim
                dgvEmpaque.DataSource = dtEmpaque

                ' The upper bound Count - 2 leaves out the last grid row, which is the new-row
                ' line when adding rows is allowed.
                For x As Integer = 0 To dgvMateriaPrima.Rows.Count - 2 Step 1
                    Dim iunidad As Integer
                    ' DevuelveValor returns the text "NULL" when there is no value. A conversion
                    ' row with uidestruc 4 makes cMP04 show the abbreviation of unit 4; with no
                    ' row or 0, the unit is left as bound.
                    If ICLSdevuelveDts.DevuelveValor("uidestruc", "unidad_conversion", "where codigop = '" & CStr(dgvMateriaPrima.Rows(x).Cells("cMP01").Value).Replace("'", "''") & "'", "S") <> "NULL" Then
                        iunidad = CInt(ICLSdevuelveDts.DevuelveValor("uidestruc", "unidad_conversion", "where codigop = '" & CStr(dgvMateriaPrima.Rows(x).Cells("cMP01").Value).Replace("'", "''") & "'", "S"))
                    Else
                        iunidad = 0
                    End If

                    If iunidad > 0 Then
                        Dim uni As String = ICLSdevuelveDts.DevuelveValor("CABREVIATURA", "admUnidadesMedidaPeso", "where CIDUNIDAD =" & iunidad, "S")

                        If uni <> "NULL" Then dgvMateriaPrima.Rows(x).Cells("cMP04").Value = uni
                    End If
                    ' A type of "SER" in column 2 marks a service row, which is tinted blue.
                    If dgvMateriaPrima(2, x).Value = "SER" Then
                        dgvMateriaPrima.Rows(x).DefaultCellStyle.BackColor = Color.LightBlue
                    End If
                Next
                ' Only structure rows with a mold id above zero are looked up.
                Dim listaProcWhere = From estructura In dtEstruc.AsEnumerable()
                                     Where estructura!Id_molde.ToString().Trim() > 0
                                     Select estructura

                ' maquinas is cleared first, so it holds only the machines linked to this run's
                ' product and mold pairs.
                maquinas.Clear()
                For Each filaProc In listaProcWhere
                    Dim maquina As String = ICLSdevuelveDts.DevuelveValor("Cve_maq", "moldes_maquina", "WHERE idprodu01=" & filaProc!Idprodu01.ToString.Trim() & " AND Cve_molde=" & filaProc!Id_molde.ToString.Trim(), "S").Trim()

                    If maquina <> "NULL" Then maquinas.Add(maquina)
                Next

                dgvMO.Rows.Clear()
                listaProc1 = IClsFuncionesTK._listaProc
                ' The loop leaves out the last two entries of _listaProc. It merges entries by
                ' process key and mold: the first occurrence adds a row with DrH in column 2 and
                ' the mold and product ids in columns 3 and 4. Each later match adds its DrH to
                ' column 1.
                For x As Integer = 0 To IClsFuncionesTK._listaProc.Count - 3 Step 1
                    Dim cant As Integer = 0
                    If dgvMO.RowCount = 0 Then
                        'Se manda agregar el producto
                        dgvMO.Rows.Add()
                        dgvMO(0, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DcveProceso
                        dgvMO(2, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DrH
                        dgvMO(3, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DidMolde
                        dgvMO(4, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DidProdu
                    Else

                        ' cant ends as 2 on a match and 1 when the checked rows do not match. When
                        ' no row is checked, it stays 0 and no row is added for that entry.
                        For y As Integer = 0 To dgvMO.RowCount - 2 Step 1
                            If dgvMO(0, y).Value.ToString.Trim = IClsFuncionesTK._listaProc(x).DcveProceso.Trim And dgvMO(3, y).Value.ToString.Trim = IClsFuncionesTK._listaProc(x).DidMolde.Trim Then
                                'Si esta
                                dgvMO(1, y).Value = dgvMO(1, y).Value + IClsFuncionesTK._listaProc(x).DrH
                                cant = 2
                                Exit For
                            Else
                                'No esta
                                cant = 1
                            End If
                        Next

                        If cant = 1 Then
                            'Se manda agregar el producto

                            dgvMO.Rows.Add()
                            dgvMO(0, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DcveProceso
                            dgvMO(2, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DrH
                            dgvMO(3, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DidMolde
                            dgvMO(4, dgvMO.RowCount - 1).Value = IClsFuncionesTK._listaProc(x).DidProdu

                        End If

                    End If
                Next
                ' Sums the 24 hourly columns of the shifts assigned to the machine groups of each
                ' row's mold and product. With no such shift the accumulated column 1 is reset to
                ' 0 and column 5 stays empty.
                For x As Integer = 0 To dgvMO.RowCount - 2 Step 1
                    Dim hh As String = ICLSdevuelveDts.DevuelveValor("horat1+horat2+horat3+horat4+horat5+horat6+horat7+horat8+horat9+horat10+horat11+horat12+horat13+horat14+horat15+horat16+horat17+horat18+horat19+horat20+horat21+horat22+horat23+horat24 as totalH",
                                           "moldes_maquina INNER JOIN grupos ON moldes_maquina.cve_maq =grupos.maquina INNER JOIN tblturnos ON grupos.idturno =tblturnos.idturno",
                                           "WHERE cve_molde=" & dgvMO(3, x).Value & " AND idprodu01=" & dgvMO(4, x).Value, "S")

                    If hh <> "NULL" Then
                        dgvMO(5, x).Value = hh
                    Else
                        dgvMO(1, x).Value = 0
                    End If

                Next

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Returns 1 when clave equals the process key of a compared entry and 2 otherwise. The bound
    ''' comes from listaProc but the entries come from _listaProc, and the last entry is not
    ''' compared.
    ''' </summary>
    Public Function buscar(ByRef clave As String) As Byte
        buscar = 2
        For i As Integer = 0 To IClsFuncionesTK.listaProc.Count - 2
            If clave = IClsFuncionesTK._listaProc(i).DcveProceso Then
                buscar = 1
                Exit For
            End If
        Next
    End Function


    ''' <summary>
    ''' Only the first row whose column 1 equals codigo counts, among rows up to RowCount - 3. Its
    ''' column 9 is added to valor and its index stored in pos; for example, valor 10 and 2.5 in row
    ''' 4 give 12.5 and pos 4, with 1 returned. With no match it returns 0 and leaves valor and pos
    ''' unchanged.
    ''' </summary>
    Public Function buscaGrid(ByRef grid As DataGridView, ByVal codigo As String, ByRef valor As Double, ByRef pos As Integer) As Double
        buscaGrid = 0
        For x As Integer = 0 To grid.RowCount - 3 Step 1
            If grid(1, x).Value = codigo Then
                valor += grid(9, x).Value
                buscaGrid = 1
                pos = x
                Exit For
            End If

        Next

    End Function
    Private Sub txtCantidad_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCantidad.KeyPress
        ' Restricts the quantity to numbers of up to 10 characters with 2 decimals.
        ICLSLlenaControl.numeros(e, txtCantidad, 10, 2)
    End Sub

    Private Sub txtCantidad_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCantidad.LostFocus
    End Sub
    Private Sub FrmCos01_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        ' Disposes the form when its handle goes away, unless disposal is already under way.
        If Not Disposing Then MyBase.Dispose()

    End Sub

    Private Sub FrmCos01_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IClsConfiguraControl.InicializaForm(Me, "Simulador")


        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 8 + 136)
        ' The date starts at the server's date rather than the local clock.
        dtpFecha.Value = ICLSLlenaControl.FechaServer()

        If sTipoSistema = "AdminPAQ" Then
            ' The lot text joins the order number and folio. Only top-level orders are listed that
            ' are not virtually cancelled, are of document type 2, are not cancelled and still
            ' have pending units. This query uses .F. and ALLTRIM, while the other schema's query
            ' uses 0 and RTRIM/LTRIM.
            CmbOrdPro.DataSource = ICLSdevuelveDts.DevuelveDTS("allTRIM(STR(orden)) + allTRIM(folio) as lote, Ident",
                                             "Planea_Produccion INNER JOIN Mgw10008 On Planea_Produccion.orden =Mgw10008.cfolio",
                                             "WHERE padre='0' AND Cancel_vir=.F. and mgw10008.ciddocum02 =2 AND mgw10008.ccancelado =0 AND mgw10008.cunidade01 > 0").Tables(0)
        Else
            CmbOrdPro.DataSource = ICLSdevuelveDts.DevuelveDTS("RTRIM(LTRIM(STR(orden))) + RTRIM(LTRIM(folio)) as lote,Ident",
                                             "Planea_Produccion INNER JOIN admDocumentos Mgw10008 ON Planea_Produccion.orden =Mgw10008.cfolio",
                                             "WHERE padre='0' AND Cancel_vir=0 and mgw10008.CIDDOCUMENTODE =2 AND mgw10008.ccancelado =0 AND mgw10008.CUNIDADESPENDIENTES > 0").Tables(0)
        End If

        ' Admin cost is the default source; llenarGrids passes this choice and the structure
        ' choice to Costos.
        rdbCostoAdmin.Checked = True
        rdbComercial.Checked = False
        rdbEstructura.Checked = False
    End Sub

    Private Sub tsbSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbSalir.Click
        Me.Close()
        ' Dispose runs after Close so the form is released as soon as the user leaves.
        MyBase.Dispose()
    End Sub

    Private Sub txtCodigoP_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCodigoP.GotFocus

    End Sub
End Class
