' Implements the raw-material substitution screen logic of the FrmAmp02 form, on either the
' AdminPAQ table set (MGW10005, MGW10026, MGW10003) or the adm* table set, chosen by
' OdbConnection.sTipoSistema. CargarDatos fills dtÓrdenesProduccion, dtÓrdenesProduccionB and
' dtTodosDatos from planea_produccion. A substitution runs in BackgroundWorker2: SustituirMP reads
' the current rows of dgvMP and dgvMPS, updates PLANEA_PRODUCCION and leaves its outcome in
' textoMSG. RunWorkerCompleted then reads textoMSG to reload dgvMP or show a message.
' ToolStripButton1 exports one order's material list, with converted stock, to Excel.
Imports System.Data.SqlClient
Imports VELRILOR_ADMIN.Librerias
Partial Public Class FrmAmp02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Loads the order list shown to the user and the full planned-production table; both queries
    ''' use the same join shape and differ only in SQL dialect and product table names.
    ''' </summary>
    Private Sub CargarDatos()
        Try
            Dim dsProductos As New DataSet
            Dim drProductos() As DataRow

            ' The AdminPAQ branch uses IIF and ALLTRIM and passes an extra 0 argument to
            ' DevuelveDTS; the other branch uses CASE and RTRIM/LTRIM against admProductos.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Codigo is orden followed by folio and "->tipodoc", plus "_seriedoc" when there is
                ' a series. For example, orden 12, folio "A", tipodoc "OP" and serie "X" give
                ' "12A->OP_X".
                dsProductos = ICLSDevuelveDts.DevuelveDTS("IIF(PP.seriedoc='',ALLTRIM(STR(PP.orden)+ALLTRIM(PP.folio+'->'+PP.tipodoc)),ALLTRIM(STR(PP.orden)+ALLTRIM(PP.folio+'->'+PP.tipodoc+'_'+PP.seriedoc))) AS Codigo, ALLTRIM(ALLTRIM(M5.ccodigop01)+' --> '+ALLTRIM(M5.cnombrep01)) AS Descripcion, PP.cnombrep01 AS Identificador, PP.orden, PP.folio, PP.seccion",
                                          " seguimiento Seg INNER JOIN planea_produccion PP ON (Seg.cfolio=PP.orden and Seg.tipodoc=PP.tipodoc and Seg.serie=PP.seriedoc) INNER JOIN MGW10005 M5 ON PP.idprodu01 = M5.cidprodu01",
                                          " WHERE (Seg.ESTADO = 21 OR Seg.ESTADO = 22) AND ((PP.PADRE<>'' or PP.padre <> NULL) OR PP.PADRE='0') ORDER BY orden, folio",
                                          0)

            Else
                ' Here a NULL seriedoc is treated like an empty one, so it gets the "orden
                ' folio->tipodoc" form without the "_serie" suffix.
                dsProductos = ICLSDevuelveDts.DevuelveDTS(" CASE WHEN seriedoc='' or seriedoc IS NULL THEN RTRIM(LTRIM(STR(PP.orden))) + RTRIM(LTRIM(PP.folio+'->'+PP.tipodoc)) ELSE RTRIM(LTRIM(STR(PP.orden))) + RTRIM(LTRIM(PP.folio+'->'+PP.tipodoc+'_'+PP.seriedoc)) END AS Codigo,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+' --> '+RTRIM(LTRIM(M5.CNOMBREPRODUCTO)) AS Descripcion,PP.cnombrep01 AS Identificador, PP.orden, PP.folio, PP.seccion",
                          "seguimiento Seg INNER JOIN planea_produccion PP ON (Seg.cfolio=PP.orden and Seg.tipodoc=PP.tipodoc and Seg.serie=PP.seriedoc) INNER JOIN admProductos M5 ON PP.idprodu01=M5.CIDPRODUCTO",
                           " WHERE (Seg.ESTADO = 21 OR Seg.ESTADO = 22) AND ((PP.PADRE<>'' or PP.padre <> NULL) OR PP.PADRE='0') ORDER BY orden, folio")

            End If


            ' Only the first table of the returned DataSet is used; the full result, all sections
            ' included, stays in dtÓrdenesProduccion.
            dtÓrdenesProduccion = dsProductos.Tables(0)

            dtÓrdenesProduccionB = dtÓrdenesProduccion.Clone() ' creamos una copia de la estructura de la tabla anterior
            drProductos = dtÓrdenesProduccion.Select("seccion = 1 OR seccion = 2") ' seleccionamos los datos que cumplan la condición y alimentamos un DataRow

            For Each fila In drProductos
                dtÓrdenesProduccionB.ImportRow(fila) ' importamos las filas de la condición a la nueva tabla
            Next

            ' These columns are removed only after the Select above, which needs seccion; what
            ' remains in dtÓrdenesProduccionB is Codigo, Descripcion and Identificador.
            dtÓrdenesProduccionB.Columns.Remove("orden")
            dtÓrdenesProduccionB.Columns.Remove("folio")
            dtÓrdenesProduccionB.Columns.Remove("seccion")



            ' Second query: every planned-production row joined to its product, with all columns
            ' of both tables, kept in dtTodosDatos.
            Dim DSProd As New DataSet
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                DSProd = ICLSDevuelveDts.DevuelveDTS("M5.*, PP.*", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "ORDER BY CCODIGOP01")
            Else
                DSProd = ICLSDevuelveDts.DevuelveDTS("M5.*, PP.*", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "ORDER BY M5.CCODIGOPRODUCTO")
            End If

            dtTodosDatos = DSProd.Tables(0)

        Catch ex As Exception
            ' On any failure the message is shown and the tables keep whatever they were assigned
            ' before the error.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread; SustituirMP hands its result back only through textoMSG.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork
        SustituirMP()
    End Sub

    ''' <summary>
    ''' textoMSG "1" or "2" means a substitution was saved and dgvMP is reloaded with CargarMP(1) or
    ''' CargarMP(0); any other value is shown as the message text itself.
    ''' </summary>
    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted
        If textoMSG = "1" Then
            LimpiarGrid(dgvMP)
            CargarMP(1)
            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", "100")
        ElseIf textoMSG = "2" Then
            LimpiarGrid(dgvMP)
            CargarMP(0)
            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Proceso terminado... Puede continuar", 100)
        Else
            ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, textoMSG, "70")
        End If

        ' Called after every branch, so it also runs when the substitution stopped early or
        ' failed.
        ICLSLlenaControl.BloqueaControl(Me, 0)
    End Sub
    ''' <summary>
    ''' Replaces the product of the selected dgvMP line with the product selected in dgvMPS, both in
    ''' dtTodosDatos and in PLANEA_PRODUCCION, and sets textoMSG for the completion handler.
    ''' </summary>
    Private Sub SustituirMP()
        Try
            If (dgvMP.Rows.Count > 0) Then
                Dim cIDENTsaliente As String = ""
                Dim sidproduSaliente As String = ""
                Dim cIDENTentrante As String = ""
                Dim cidproduEntrante As String = ""

                ' The line to change is identified by the IDENT of the current dgvMP row;
                ' IDPRODU01 is the product that leaves it.
                cIDENTsaliente = Trim(dgvMP.CurrentRow.Cells("IDENT").Value)
                sidproduSaliente = Trim(dgvMP.CurrentRow.Cells("IDPRODU01").Value)
                cIDENTentrante = Trim(dgvMP.CurrentRow.Cells("IDPRODU01B").Value)

                ' A zero in IDENT or in IDPRODU01B blocks the substitution with a message and no
                ' database change.
                If cIDENTsaliente = 0 Or cIDENTentrante = 0 Then
                    textoMSG = "La materia prima no se puede sustituir"
                    Exit Sub
                End If

                ' With no rows in dgvMPS nothing is done and textoMSG keeps the value it already
                ' held.
                If (dgvMPS.Rows.Count > 0) Then
                    Dim ccodigoEntrante As String = Trim(dgvMPS.CurrentRow.Cells("codigoMPS").Value)
                    Dim cnombreEntrante As String = Trim(dgvMPS.CurrentRow.Cells("nombreMPS").Value)
                    Dim cidproduEntrante02 As String = Trim(dgvMPS.CurrentRow.Cells("CIDPRODU01").Value)

                    ' Choosing the same product that is already on the line gives a message
                    ' instead of an update.
                    If sidproduSaliente = cidproduEntrante02 Then
                        textoMSG = "Se trata del mismo producto"
                        Exit Sub
                    Else
                        ' Both branches do the same reload and update; they differ only in the
                        ' code left in textoMSG, which decides the CargarMP argument.
                        If (dgvMezclas.Rows.Count > 0) Then
                            '------INICIO BLOQUE NUEVO---------
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' dtTodosDatos is replaced by just the row with this IDENT, with
                                ' the product columns aliased to CCODIGOP01/CNOMBREP01 in the adm*
                                ' variant so both branches share column names.
                                dtTodosDatos = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOP01,M5.CNOMBREP01,PP.IDPRODU01,ident", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "WHERE Ident=" & cIDENTsaliente & " ORDER BY CCODIGOP01").Tables(0)
                            Else
                                dtTodosDatos = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO CCODIGOP01,M5.CNOMBREPRODUCTO CNOMBREP01,PP.IDPRODU01,ident", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE Ident=" & cIDENTsaliente & " ORDER BY m5.CCODIGOPRODUCTO").Tables(0)
                            End If

                            Dim drBuscaRegistrosTMP() As DataRow

                            drBuscaRegistrosTMP = dtTodosDatos.Select("IDENT = " & cIDENTsaliente)

                            ' If no row matches the IDENT, indexing (0) throws and the Catch
                            ' reports that message through textoMSG.
                            drBuscaRegistrosTMP(0).Item("IDPRODU01") = cidproduEntrante02
                            drBuscaRegistrosTMP(0).Item("CCODIGOP01") = ccodigoEntrante
                            drBuscaRegistrosTMP(0).Item("CNOMBREP01") = cnombreEntrante

                            ' Only IDPRODU01 and CNOMBREP01 are written; single quotes in the name
                            ' are doubled for the SQL literal, so "Tubo 3'" is stored from "Tubo
                            ' 3''".
                            ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION  " & "SET IDPRODU01 = " & cidproduEntrante02 & ",CNOMBREP01= '" & cnombreEntrante.Replace("'", "''") & "'" & " WHERE IDENT = " & cIDENTsaliente)
                            '------FIN BLOQUE NUEVO---------

                            textoMSG = "1"
                        Else

                            '------INICIO BLOQUE NUEVO---------
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                dtTodosDatos = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOP01,M5.CNOMBREP01,PP.IDPRODU01,ident", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "WHERE Ident=" & cIDENTsaliente & " ORDER BY CCODIGOP01").Tables(0)
                            Else
                                dtTodosDatos = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO CCODIGOP01,M5.CNOMBREPRODUCTO CNOMBREP01,PP.IDPRODU01,ident", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE Ident=" & cIDENTsaliente & " ORDER BY m5.CCODIGOPRODUCTO").Tables(0)
                            End If

                            Dim drBuscaRegistrosTMP() As DataRow

                            drBuscaRegistrosTMP = dtTodosDatos.Select("IDENT = " & cIDENTsaliente)

                            drBuscaRegistrosTMP(0).Item("IDPRODU01") = cidproduEntrante02
                            drBuscaRegistrosTMP(0).Item("CCODIGOP01") = ccodigoEntrante
                            drBuscaRegistrosTMP(0).Item("CNOMBREP01") = cnombreEntrante

                            ICLSManttoTablas.operacion("UPDATE PLANEA_PRODUCCION  " & "SET IDPRODU01 = " & cidproduEntrante02 & ",CNOMBREP01= '" & cnombreEntrante.Replace("'", "''") & "'" & " WHERE IDENT = " & cIDENTsaliente)
                            ' Same update as above, reported with code "2" when dgvMezclas has no
                            ' rows.
                            textoMSG = "2"
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            textoMSG = ex.Message
            ' The message box is marshalled to the form's thread with Invoke because this code
            ' runs on the worker thread.
            Invoke(New MethodInvoker(Sub() MessageBox.Show(ex.Message)))
        End Try
    End Sub
    ''' <summary>
    ''' Exports the materials of the order whose key is in txtCProduccion, with converted stock, to
    ''' Excel through dgvExplosion.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Without an order key there is nothing to look up, so the export is refused.
            If txtCProduccion.Text = "" Then
                MsgBox("No se ha generado ninguna sustitución a exportar")

            Else
                Dim objOffice As New ClsAutomatizacionOffice
                Dim dtMontomaq As DataTable
                ' dgvExplosion is rebuilt from scratch on each export.
                dgvExplosion.Rows.Clear()

                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    ' Rows are matched by comparing a key built from orden, folio, tipodoc and
                    ' seriedoc, in the shape of Codigo, with txtCProduccion.Text, quotes doubled.
                    dtMontomaq = ICLSDevuelveDts.DevuelveDTS("proceso,mgw10005.ccodigop01 as CCODIGOPRODUCTO,mgw10005.cnombrep01 as CNOMBREPRODUCTO,cnombreu01 as CNOMBREUNIDAD,cantidad,reservado,idprodu01",
                        "planea_produccion inner join mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 inner join mgw10026 on planea_produccion.unidad=mgw10026.CIDUNIDAD",
                                "where IIF(seriedoc='',RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)),RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)))= '" & txtCProduccion.Text.Replace("'", "''") & "'").Tables(0)
                Else
                    dtMontomaq = ICLSDevuelveDts.DevuelveDTS("proceso,CCODIGOPRODUCTO,CNOMBREPRODUCTO,CNOMBREUNIDAD,cantidad,reservado,idprodu01",
                        "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO inner join admUnidadesMedidaPeso on planea_produccion.unidad=admUnidadesMedidaPeso.CIDUNIDAD",
                                "where CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc)) ELSE RTRIM(LTRIM(STR(orden)+folio))+'->'+RTRIM(LTRIM(tipodoc+'_'+seriedoc)) END = '" & txtCProduccion.Text.Replace("'", "''") & "'").Tables(0)
                End If


                Dim FiltroCve As String = ""
                Dim vExistencias As Double
                Dim factconv As Double

                ' Stock is counted over the warehouses with id greater than zero, passed to
                ' ElaboraFiltro as an IN filter on cidalmacen.
                If FiltroCve = "" Then
                    Dim FiltroALM As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        FiltroALM = ICLSLlenaControl.obtieneCampos("cidalmacen", "MGW10003", "WHERE cidalmacen > 0")
                    Else
                        FiltroALM = ICLSLlenaControl.obtieneCampos("CIDALMACEN", "admAlmacenes", "WHERE CIDALMACEN > 0")
                    End If
                    FiltroCve = ICLSLlenaControl.ElaboraFiltro("IN", "cidalmacen", "", FiltroALM)

                Else
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        FiltroCve = ICLSLlenaControl.obtieneCampos("cidalmacen", "MGW10003", "WHERE " & FiltroCve)
                    Else
                        FiltroCve = ICLSLlenaControl.obtieneCampos("CIDALMACEN", "admAlmacenes", "WHERE " & FiltroCve)
                    End If
                    FiltroCve = ICLSLlenaControl.ElaboraFiltro("NOT IN", "cidalmacen", "", FiltroCve)
                End If

                For i = 0 To dtMontomaq.Rows.Count - 1
                    Dim idproducto As Integer
                    idproducto = dtMontomaq.Rows(i).Item("idprodu01")

                    Dim strFComercial As String
                    ' DevuelveValor returns the text "NULL" when there is no conversion factor for
                    ' the product, which is mapped to 0.
                    strFComercial = ICLSDevuelveDts.DevuelveValor("FactConv", "unidad_conversion", "where cidprodu01=" & idproducto, "I")
                    If strFComercial = "NULL" Then
                        factconv = 0
                    Else
                        factconv = CType(strFComercial, Double)
                    End If

                    vExistencias = IClsFuncionesTK.ExistenciasAdmin(idproducto, FiltroCve)
                    ' A zero factor leaves stock unconverted; otherwise it is divided, for example
                    ' 50 in stock with FactConv 2.5 shows 20.
                    If vExistencias <> 0 AndAlso factconv <> 0 Then
                        vExistencias = vExistencias / factconv
                    End If

                    ' Column order must match dgvExplosion: process, code, name, unit, quantity,
                    ' converted stock, reserved, and a blank last cell.
                    dgvExplosion.Rows.Add(dtMontomaq.Rows(i).Item("proceso"), dtMontomaq.Rows(i).Item("CCODIGOPRODUCTO"), dtMontomaq.Rows(i).Item("CNOMBREPRODUCTO"),
                                            dtMontomaq.Rows(i).Item("CNOMBREUNIDAD"), dtMontomaq.Rows(i).Item("cantidad"),
                                            vExistencias, dtMontomaq.Rows(i).Item("reservado"), "")
                Next
                Dim resultado As Integer = objOffice.ExportarGridAExcel(dgvExplosion, "Lista de Materiales: ", "Proc", "", "")
                ' Result 0 clears the message, 1 reports an export error, 2 reports that Excel is
                ' not installed; any other value shows nothing.
                Select Case resultado
                    Case 0
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 30)
                    Case 1
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Error al tratar de exportar a MS Excel", 60)
                    Case 2
                        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Esta computadora no tiene instalado MS Excel", "110")
                End Select
            End If

        Catch ex As Exception
            MessageBox.Show((ex.Message))
        End Try
    End Sub
End Class
