' Turns the rows checked in dgvFacturasP into the shared SQL condition cadena, reserves the next
' folio through the SDK, and then loads the customers for those shipments or orders in the
' background. tsbFactura_Click builds cadena, blocks the form and starts BackgroundWorker2. Its
' DoWork handler reads cadena on a pool thread and fills dtTotal. RunWorkerCompleted then calls
' mover(1), shows the counts and unblocks the form. cadena must be complete before the worker
' starts and must stay unchanged until it finishes. tipoFactura picks the path: "embarques" uses
' the grid's checkbox directly, and any other value goes through the FrmVts10 dialog.
Imports System.Data.OleDb
Imports Newtonsoft.Json
Imports Newtonsoft
Imports System.Security.Cryptography
Imports System.ServiceModel.Channels

Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Private Sub tsbFactura_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbFactura.Click
        Try
            ' An empty grid skips all lookups and only shows the message in the final Else.
            If dgvFacturasP.RowCount > 0 Then
                cmbTipo.Enabled = dgvFacturasP.RowCount <> 0

                dgvFacturasP.ClearSelection()
                dgvFacturasP.Focus()
                dgvFacturasP.Item(0, 0).Selected = True
                Dim ultFolio As Integer

                If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                    ' Cverfacele comes back as text and is converted to Integer on assignment, so
                    ' an empty or non-numeric value throws into the Catch before anything is
                    ' blocked.
                    ultFolio = IClsDevuelveDts.DevuelveValor("Cverfacele", "mgw10006", "WHERE Cidconce01=" & cmbTipo.SelectedValue, "S").Trim

                Else
                    ultFolio = IClsDevuelveDts.DevuelveValor("Cverfacele", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue, "S").Trim

                End If

                ' Only 1 and 2 change txtserie here: 1 takes the concept's default series and 2
                ' takes the series from the digital folio table. Any other value keeps the current
                ' series.
                If ultFolio = 1 Then
                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE Cidconce01=" & cmbTipo.SelectedValue, "S").Trim

                    Else
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue, "S").Trim

                    End If


                ElseIf ultFolio = 2 Then


                    If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("Cserie", "Mgw10045", "WHERE Cidcptodoc=" & cmbTipo.SelectedValue, "S").Trim

                    Else
                        txtserie.Text = IClsDevuelveDts.DevuelveValor("Cserie", "admFoliosDigitales", "WHERE Cidcptodoc=" & cmbTipo.SelectedValue, "S").Trim

                    End If
                End If

                ' Load and tsbEmbarques set tipoFactura to "embarques", while tsbPedido sets it to
                ' "pedido", which falls to the Else branch.
                If tipoFactura = "embarques" = True Then 'si quiere factura embarques
                    Label6.Visible = True
                    Label7.Visible = True
                    Label8.Visible = True
                    Label11.Visible = True
                    PictureBox4.Image = My.Resources.salir
                    Button2.Image = My.Resources.salir
                    Label5.Text = "Salir"
                    If dgvFacturasP.RowCount > 0 Then
                        tsbVer.Enabled = False

                        If OdbConnection.tipoMovimiento = "Facturas" = True Then
                            ' The date shown comes from IClsLlenaControl.FechaServer, not from the
                            ' local clock.
                            bdi.Text = "Fecha Facturación " & Format(IClsLlenaControl.FechaServer, "dd/MM/yyyy")

                        Else
                            bdi.Text = "Fecha Remisión " & Format(IClsLlenaControl.FechaServer, "dd/MM/yyyy")
                        End If


                        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 0)
                        totalFacturas = 0
                        dgvFacturasP.CurrentCell = dgvFacturasP.Item(0, 0)

                        ReDim folioEmb(dgvFacturasP.RowCount)
                        cadena = ""
                        cont = 0
                        For i As Integer = 0 To dgvFacturasP.RowCount - 1
                            ' Column4 is the selection box that llenarGridFactura sets to False
                            ' for every row, so only rows the user ticked add a clause.
                            If dgvFacturasP.Rows(i).Cells("Column4").Value = True Then 'checkbox seleccionado
                                ' For example, checking folios 15 and 22 builds
                                ' "mov_embarque.folio=15 OR mov_embarque.folio=22 OR ", and the
                                ' trailing " OR " is removed below.
                                cadena = cadena & "mov_embarque.folio=" & dgvFacturasP.Item("Cfolio", i).Value & " OR "
                            End If
                        Next
                        If cadena <> "" = True Then
                            ' Assigning 0 converts to False, so the toolbar stays off until the
                            ' background load completes.
                            tsbEmbarques.Enabled = 0
                            tsbPedido.Enabled = 0
                            tsbSalir.Enabled = 0
                            tsbFactura.Enabled = 0
                            ' This drops the last four characters, the final " OR ", leaving a
                            ' condition that DoWork wraps in parentheses.
                            cadena = Mid(cadena, 1, Len(cadena) - 4)
                            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere...", 3)

                            IClsLlenaControl.BloqueaControl(Me, True)
                            panelAux = Panel3

                            Dim tabla As String

                            If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                                tabla = IClsDevuelveDts.DevuelveValor("Ccodigoc01", "Mgw10006", "WHERE Cidconce01 =" & cmbTipo.SelectedValue, "S").Trim

                            Else
                                tabla = IClsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO =" & cmbTipo.SelectedValue, "S").Trim

                            End If

                            Dim resultado As Integer
                            Dim Serie As String
                            Dim foliosig As Double
                            ' The SDK session is opened just for the folio lookup and closed right
                            ' after it. A nonzero result is only reported, and the worker still
                            ' starts.
                            IClsFuncionesSDK.iniciaSDK()
                            Serie = txtserie.Text
                            resultado = SDK_ADMW.fSiguienteFolio(tabla, Serie, foliosig)
                            ' The series held in Serie after the call is written back to txtserie.
                            ' The folio in foliosig is shown in lblFolio.
                            txtserie.Text = Serie
                            If resultado <> 0 Then
                                Call Funciones_Globales.MensajeError(resultado)
                            End If
                            IClsFuncionesSDK.terminaSDK()
                            lblFolio.Text = foliosig

                            ' RunWorkerAsync throws if BackgroundWorker2 is still busy. The Catch
                            ' then shows the message while the form stays blocked.
                            BackgroundWorker2.RunWorkerAsync()

                        Else
                            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Seleccione al menos un embarque", 2)
                        End If
                    Else
                        If OdbConnection.tipoMovimiento = "Facturas" = True Then
                            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "No existen embarques para facturar", 3)
                        Else
                            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "No existen embarques para remisionar", 1)
                        End If

                    End If
                Else
                    cadena = ""
                    For i As Integer = 0 To dgvFacturasP.RowCount - 1
                        ' Column 0 is read as a Boolean, so only rows whose value converts to True
                        ' are considered. A value that cannot convert throws into the Catch.
                        If dgvFacturasP.Rows(i).Cells(0).Value Then 'cuando se quiere facturar solo pedidos el 1=que es pedido
                            If dgvFacturasP.Rows(i).Cells(6).Value = True Then 'checkbox seleccionado
                                cadena = cadena & "Cfolio=" & dgvFacturasP.Item(1, i).Value & " OR "
                            End If

                        End If

                    Next

                    If cadena <> "" = True Then
                        ' The dialog is modal, so the code below runs only after it closes. An
                        ' estatusFrm of 0 is the only value that continues.
                        FrmVts10.ShowDialog()
                        cadena = ""
                        If FrmVts10.estatusFrm = 0 Then
                            For i As Integer = 0 To dgvFacturasP.RowCount - 1
                                ' cadena is rebuilt from scratch, with pedido clauses taken from
                                ' rows whose column 8 is False. If no row qualifies, the Mid below
                                ' gets a negative length and throws into the Catch.
                                If dgvFacturasP.Rows(i).Cells(8).Value = False Then
                                    cadena = cadena & "pedido=" & dgvFacturasP.Item(0, i).Value & " OR "
                                End If

                            Next
                            cadena = Mid(cadena, 1, Len(cadena) - 4)

                            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere...", 2)

                            IClsLlenaControl.BloqueaControl(Me, True)
                            panelAux = Panel3
                            Dim tabla As String
                            If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
                                tabla = IClsDevuelveDts.DevuelveValor("Ccodigoc01", "Mgw10006", "WHERE Cidconce01 =" & cmbTipo.SelectedValue, "S").Trim

                            Else
                                tabla = IClsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO =" & cmbTipo.SelectedValue, "S").Trim

                            End If
                            Dim resultado As Integer
                            Dim Serie As String
                            Dim foliosig As Double
                            IClsFuncionesSDK.iniciaSDK()
                            Serie = txtserie.Text
                            resultado = SDK_ADMW.fSiguienteFolio(tabla, Serie, foliosig)
                            txtserie.Text = Serie
                            If resultado <> 0 Then
                                Call Funciones_Globales.MensajeError(resultado)
                            End If
                            IClsFuncionesSDK.terminaSDK()
                            lblFolio.Text = foliosig
                            ' RunWorkerCompleted is posted to the UI thread, so it cannot run
                            ' before this handler returns. Disabling the buttons after the start
                            ' is therefore still in effect when it runs.
                            BackgroundWorker2.RunWorkerAsync()
                            tsbEmbarques.Enabled = 0
                            tsbPedido.Enabled = 0
                            tsbSalir.Enabled = 0
                            tsbFactura.Enabled = 0
                            ' lblCont shows cont on completion, so this path shows 2, while the
                            ' shipment path resets cont to 0.
                            cont = 2
                        End If
                        ' Disposing the default instance makes the next FrmVts10 reference create
                        ' a fresh form.
                        FrmVts10.Dispose()
                    Else
                        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Seleccione al menos un pedido", 1)
                    End If 'cadena=""

                End If

            Else
                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "No hay elementos para Facturar", 2)


            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The handler serves both BackgroundWorker2 and bg, which the constructor creates. It touches
    ''' no control and only assigns dtTotal.
    ''' </summary>
    Private Sub BackgroundWorker2_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker2.DoWork, bg.DoWork
        If OdbConnection.sTipoSistema = "AdminPAQ" = True Then
            ' cadena is enclosed in parentheses so its OR clauses do not combine with the fixed
            ' AND filters on active customers, address type, open shipments and movfinal.
            dtTotal = IClsDevuelveDts.DevuelveDTS("DISTINCT pedido,Mgw10002.Crazonso01,pedido,idclien01,Crfc,Cnombrec01,Ccolonia,Mgw10002.Ccodigoc01,Cidagent01,0 as estatus,Ciddirec01,doc_embarque.folio", "doc_embarque INNER JOIN mov_embarque ON doc_embarque.folio=mov_embarque.folio INNER JOIN Mgw10002 ON Mgw10002.Cidclien01=mov_embarque.idclien01 LEFT JOIN Mgw10011 ON Mgw10002.Cidclien01=Mgw10011.Cidcatal01", "WHERE (" & cadena & ") AND Mgw10002.cestatus =1 AND ctipodir01=0 And Smaquila=0 AND doc_embarque.estatus =1 AND movfinal=0", 0).Tables(0)
        Else
            dtTotal = IClsDevuelveDts.DevuelveDTS("DISTINCT pedido,M2.CRAZONSOCIAL,pedido,idclien01,Crfc,CNOMBRECALLE,Ccolonia,M2.CCODIGOCLIENTE,CIDAGENTEVENTA,0 as estatus,CIDDIRECCION,doc_embarque.folio", "doc_embarque INNER JOIN mov_embarque ON doc_embarque.folio=mov_embarque.folio INNER JOIN admClientes M2 ON M2.CIDCLIENTEPROVEEDOR=mov_embarque.idclien01 LEFT JOIN admDomicilios M11 ON M2.CIDCLIENTEPROVEEDOR=M11.CIDCATALOGO", "WHERE (" & cadena & ") AND M2.cestatus =1 AND CTIPODIRECCION=0 And Smaquila=0 AND doc_embarque.estatus =1 AND movfinal=0", 0).Tables(0)
        End If

    End Sub

    Private Sub BackgroundWorker2_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker2.RunWorkerCompleted, bg.RunWorkerCompleted
        ' mover(1) runs before the counters and before the form is unblocked. lblTotal shows how
        ' many customer rows the query returned.
        mover(1)
        lblCont.Text = cont
        lblTotal.Text = dtTotal.Rows.Count

        ' The document panel shows the loaded document, with its own Salir back to the sheets.
        Panel3.Visible = True
        ' The load has finished, so the next step is saving through TsbGuardar, and Facturar stays
        ' off to prevent a second run.
        tsbFactura.Enabled = False
        TsbGuardar.Enabled = True
        IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "", 0)
        ' This releases the block set in tsbFactura_Click, so the form stays locked for the whole
        ' background query.
        IClsLlenaControl.BloqueaControl(Me, False)

    End Sub

End Class
