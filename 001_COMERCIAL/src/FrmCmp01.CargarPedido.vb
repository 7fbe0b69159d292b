' Lets the user pick a document folio from a search catalog, then loads that document's header and
' movement rows into dtPedido on a background worker. btnFolio_Click builds the catalog query for
' the active system type. When a code comes back, it resets idPedido and calls llenarPedido.
' llenarPedido shows a busy message and locks the form before starting bgwLlenar. DoWork runs
' llenarTabla, and RunWorkerCompleted unlocks the form and calls llenar only if no error occurred.
' The catalog and the load query both choose their table and column names by
' OdbConnection.sTipoSistema.
Imports System.ComponentModel
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

#Region "Catalogos"
    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        Try
            Dim lcTipoSistema As String = ""
            ' Only the exact string "AdminPAQ" selects the mgw table names; any other value uses
            ' the adm tables.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Single quotes in the selected concept code are doubled so the code stays a valid
                ' SQL string literal inside the condition.
                Catalogo("str(Cfolio)", "Crazonso01", "mgw10008.Ciddocum01", "mgw10008 INNER JOIN mgw10006 ON mgw10008.cidconce01=mgw10006.cidconce01", "WHERE ccodigoc01='" & Replace(CStr(cmbConceptoCom.SelectedValue), "'", "''") & "' AND", txtFolio, EntidadF3.Documentos)
            Else
                Catalogo("str(Cfolio)", "CRAZONSOCIAL", "admDocumentos.CRAZONSOCIAL", "admDocumentos INNER JOIN admConceptos ON admDocumentos.CIDCONCEPTODOCUMENTO=admConceptos.CIDCONCEPTODOCUMENTO", "WHERE CCODIGOCONCEPTO='" & Replace(CStr(cmbConceptoCom.SelectedValue), "'", "''") & "' AND", txtFolio, EntidadF3.Facturas)
            End If
            ' An empty or blank GCodigo means nothing was chosen, so the current folio and order
            ' data stay as they were.
            If Not FrmGen002_Busquedas.GCodigo.Trim = "" Then
                txtFolio.Text = FrmGen002_Busquedas.GCodigo.Trim
                ' Clears idPedido before the reload so an id from the previously loaded order is
                ' not kept with the new folio.
                idPedido = 0
                llenarPedido()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the field, table and condition pieces in the shared G variables before calling
    ''' BuscaF3, so they are set by the time the search runs. Afterwards it writes the trimmed
    ''' FrmGen002_Busquedas.GCodigo into txtControl.
    ''' </summary>
    Private Sub Catalogo(cmp1 As String, cmp2 As String, cmp3 As String, tabla As String, cond As String, ByRef txtControl As TextBox, Optional pos As Integer = 0)
        Try
            GCampo1 = cmp1
            GCampo2 = cmp2
            GCampo3 = cmp3
            Gtabla = tabla
            GCondicion = cond
            IClsConfiguraControl.BuscaF3(txtControl, pos)
            txtControl.Text = FrmGen002_Busquedas.GCodigo.Trim
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region "Llenar"
    Private Sub llenarPedido()
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Espere un momento... proceso activo", Sistema.MENSAJE_PROCESOACTIVO)
        picMensajes.Focus()
        ' The form stays locked until bgwLlenar_RunWorkerCompleted runs. RunWorkerAsync throws if
        ' the worker is still busy, and that exception reaches the caller's Catch.
        ICLSLlenaControl.BloqueaControl(Me, True)
        bgwLlenar.RunWorkerAsync()
    End Sub

    Private Sub bgwLlenar_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwLlenar.RunWorkerCompleted
        Try
            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", Sistema.MENSAJE_LISTO)
            picMensajes.Focus()
            ' The form is unlocked before the error check, so it is usable again even after a
            ' failed load.
            ICLSLlenaControl.BloqueaControl(Me, False)
            ' An exception thrown inside llenarTabla arrives here as e.Error rather than on the
            ' worker thread, and in that case llenar is skipped.
            If e.Error IsNot Nothing Then
                MessageBox.Show(e.Error.Message)
                Exit Sub
            End If
            llenar()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub bgwLlenar_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwLlenar.DoWork
        llenarTabla()
    End Sub
    Private Sub llenarTabla()
        Dim lcCampos As String,
            lcTablas As String,
            lcCondicion As String
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            lcCampos = "M2.Ccodigoc01,M8.Crazonso01,M34.Cnombrem01,M8.Ctipocam01,M8.Cfecha,M8.Cfechave01,M8.Cfechaen01,M8.Cseriedo01,M8.Cobserva01,M8.Creferen01,M8.Cneto,M8.Cimpuesto1,M8.Ctotal,M8.Cimpreso,M8.CTOTALUN01,M8.CUNIDADE01,M2.Cidclien01,M8.CCANCELADO,M8.Ctextoex01,M8.Ctextoex02,M8.Ctextoex03,M8.Cimporte01,M8.Cimporte02,M8.Cimporte03,M8.Ciddocum01,M8.Cdescuen01,M2.Cidmoneda,M2.Cidmoneda2,M5.Ccodigop01,M5.Cnombrep01,M10.Cunidades,M10.Cprecio,M3.Ccodigoa01,M26.CNOMBREU01,M10.Cneto,M10.Cimpuesto1,M10.Ctotal,M10.Cidmovim01,M10.Cfechaex01,M10.Cobserva01,M10.Cdescuen01,M10.Cporcent06,M10.Cporcent01"
            lcTablas = "mgw10008 as M8 INNER JOIN mgw10002 as M2 ON M8.Cidclien01=M2.Cidclien01 INNER JOIN mgw10034 as M34 ON M8.Cidmoneda=M34.cidmoneda INNER JOIN Mgw10010 as M10 ON M10.Ciddocum01=M8.Ciddocum01 INNER JOIN mgw10005 as M5 ON M10.Cidprodu01=M5.Cidprodu01 INNER JOIN mgw10003 as M3 ON M10.Cidalmacen=M3.Cidalmacen INNER JOIN mgw10026 as M26 ON M10.Cidunidad=M26.Cidunidad INNER JOIN Mgw10006 as M6 ON M8.Cidconce01=M6.cidconce01 "
            ' Val turns the folio text into a number: "125" gives cfolio=125, "12a" gives 12, and
            ' non-numeric text gives 0. The filter uses sCodConcepto, not the combo box value.
            lcCondicion = "WHERE M6.Ccodigoc01='" & sCodConcepto.Trim.Replace("'", "''") & "' AND cfolio=" & Val(txtFolio.Text.Trim)
        Else
            ' Each adm column is aliased to its mgw name, so dtPedido has the same column names
            ' whichever system is active.
            lcCampos = "M2.CCODIGOCLIENTE Ccodigoc01,M8.CRAZONSOCIAL Crazonso01,M34.CNOMBREMONEDA Cnombrem01,M8.CTIPOCAMBIO Ctipocam01,M8.Cfecha,M8.CFECHAVENCIMIENTO Cfechave01,M8.CFECHAENTREGARECEPCION Cfechaen01,M8.CSERIEDOCUMENTO Cseriedo01,M8.COBSERVACIONES Cobserva01,M8.CREFERENCIA Creferen01,M8.Cneto,M8.Cimpuesto1,M8.Ctotal,M8.Cimpreso,M8.CTOTALUNIDADES CTOTALUN01,M8.CUNIDADESPENDIENTES CUNIDADE01,M2.CIDCLIENTEPROVEEDOR Cidclien01,M8.CCANCELADO,M8.CTEXTOEXTRA1 Ctextoex01,M8.CTEXTOEXTRA2 Ctextoex02,M8.CTEXTOEXTRA3 Ctextoex03,M8.CIMPORTEEXTRA1 Cimporte01,M8.CIMPORTEEXTRA2 Cimporte02,M8.CIMPORTEEXTRA3 Cimporte03,M8.CIDDOCUMENTO Ciddocum01,M8.CDESCUENTODOC1 Cdescuen01,M2.Cidmoneda,M2.Cidmoneda2,M5.CCODIGOPRODUCTO Ccodigop01,M5.CNOMBREPRODUCTO Cnombrep01,M10.Cunidades,M10.Cprecio,M3.CCODIGOALMACEN Ccodigoa01,M26.CNOMBREUNIDAD CNOMBREU01,M10.Cneto,M10.Cimpuesto1,M10.Ctotal,M10.CIDMOVIMIENTO Cidmovim01,M10.CFECHAEXTRA Cfechaex01,M10.COBSERVAMOV Cobserva01,M10.CDESCUENTO1 Cdescuen01,M10.CPORCENTAJEDESCUENTO1 Cporcent06,M10.CPORCENTAJEIMPUESTO1 Cporcent01"
            lcTablas = "admDocumentos as M8 INNER JOIN admClientes as M2 ON M8.CIDCLIENTEPROVEEDOR=M2.CIDCLIENTEPROVEEDOR INNER JOIN admMonedas as M34 ON M8.Cidmoneda=M34.cidmoneda INNER JOIN admMovimientos as M10 ON M10.CIDDOCUMENTO=M8.CIDDOCUMENTO INNER JOIN admProductos as M5 ON M10.CIDPRODUCTO=M5.CIDPRODUCTO INNER JOIN admAlmacenes as M3 ON M10.Cidalmacen=M3.Cidalmacen INNER JOIN admUnidadesMedidaPeso as M26 ON M10.Cidunidad=M26.Cidunidad INNER JOIN admConceptos as M6 ON M8.CIDCONCEPTODOCUMENTO=M6.CIDCONCEPTODOCUMENTO"
            lcCondicion = "WHERE M6.CCODIGOCONCEPTO='" & sCodConcepto.Trim.Replace("'", "''") & "' AND cfolio=" & Val(txtFolio.Text.Trim)
        End If
        ' Only the table named NombreTablas.TablaMG is kept from the returned DataSet, and it
        ' replaces whatever dtPedido held before.
        dtPedido = ICLSdevuelveDts.DevuelveDTS(lcCampos, lcTablas, lcCondicion).Tables(NombreTablas.TablaMG)
    End Sub
#End Region
End Class
