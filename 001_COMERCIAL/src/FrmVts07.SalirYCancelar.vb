' Serves both PictureBox4 and Button2, and Label5's text chooses the action. "Salir" returns the
' form to the shipment list: it re-enables the toolbar, clears the document fields, locks the
' controls and reloads through BackgroundWorker1. Any other text offers to cancel the invoice
' shown. The document is located with the SDK by concept code, series and folio, then cancelled.
' On success, each of its lines is undone in the reverse of TsbGuardar_Click: lot stock is
' returned, pending units are added back to the origin movement and document, and the shipment
' lines' Movfinal link is cleared before the list reloads.
Imports AdminPaq.Motor
Imports AdminPAQ.Motor.Contabilidad
Imports System.ComponentModel
Imports System.Text

Partial Public Class FrmVts07
    Inherits System.Windows.Forms.Form

    Private Sub PictureBox4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox4.Click, Button2.Click
        Try
            If Label5.Text = "Salir" Then
                Me.Text = "Embarques para Facturar"
                tsbPedido.Enabled = True
                tsbFactura.Enabled = True
                TsbGuardar.Enabled = True
                tsbVer.Enabled = True
                dgvDocumento.Rows.Clear()
                txtCli.Text = ""
                txtDir.Text = ""
                txtIva.Text = ""
                txtObserv.Text = ""
                txtrfc.Text = ""
                txtSub.Text = ""
                txtTotal.Text = ""
                lblCont.Text = ""
                lblTotal.Text = ""
                tsbEmbarques.Enabled = True
                tsbPedido.Enabled = True
                tsbSalir.Enabled = True
                tsbFactura.Enabled = True
                Panel3.Visible = False
                IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... proceso activo", enmProcesando)

                ' The controls are locked before the worker starts. RunWorkerAsync raises an
                ' exception if BackgroundWorker1 is still busy, and the Catch then shows its
                ' message.
                IClsLlenaControl.BloqueaControl(Me, True)
                BackgroundWorker2.Dispose()
                BackgroundWorker1.RunWorkerAsync()
                tipoFactura = "embarques"
            Else
                Dim cancelar As Boolean
                ' The cancel only proceeds on a Yes answer. On No, the code falls through to the
                ' field clearing below.
                cancelar = MsgBox("Deseas cancelar esta Factura", vbYesNo) = vbYes
                If cancelar = True Then
                    Dim tDocto As SDK_ADMW.tLlaveDocto
                    Dim UTF8 As New UTF8Encoding
                    Dim lError As Integer
                    Dim aCodConcepto As String
                    Dim aSerie As String
                    Dim dtsConce As DataTable

                    ' This fetches the concept code and series of the document with the selected
                    ' concept and the shown folio.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dtsConce = IClsDevuelveDts.DevuelveDTS("Ccodigoc01,Cseriedo01", "Mgw10008 INNER JOIN Mgw10006 ON Mgw10008.Cidconce01=Mgw10006.Cidconce01", "WHERE Mgw10008.Cidconce01 =" & cmbTipo.SelectedValue.ToString.Trim & " AND Cfolio=" & lblFolio.Text, 0).Tables(0)

                    Else
                        dtsConce = IClsDevuelveDts.DevuelveDTS("CCODIGOCONCEPTO,CSERIEDOCUMENTO", "admDocumentos M8 INNER JOIN admConceptos M6 ON M8.CIDCONCEPTODOCUMENTO=M6.CIDCONCEPTODOCUMENTO", "WHERE M8.CIDCONCEPTODOCUMENTO =" & cmbTipo.SelectedValue.ToString.Trim & " AND Cfolio=" & lblFolio.Text, 2).Tables(0)

                    End If

                    ' Only the first row is used. If no document matches, indexing row 0 throws
                    ' and the Catch reports it.
                    aCodConcepto = dtsConce(0).Item(0).ToString
                    aSerie = dtsConce(0).Item(1).ToString

                    ' New Byte(4) makes 5 bytes and New Byte(11) makes 12. If the UTF-8 form of a
                    ' code or series is longer than its buffer, GetBytes throws.
                    tDocto.aCodConcepto = New Byte(4) {}
                    tDocto.aSerie = New Byte(11) {}

                    UTF8.GetBytes(aCodConcepto, 0, aCodConcepto.Length, tDocto.aCodConcepto, 0)
                    UTF8.GetBytes(aSerie, 0, aSerie.Length, tDocto.aSerie, 0)
                    tDocto.aFolio = lblFolio.Text
                    ' A nonzero result from the search is shown through MensajeError and nothing
                    ' is cancelled. fCancelaDocumento takes no key, so it depends on this search
                    ' running just before it.
                    lError = SDK_ADMW.fBuscaDocumento(tDocto)

                    If lError <> 0 Then
                        MensajeError(lError)
                    Else

                        lError = SDK_ADMW.fCancelaDocumento()


                        If lError = 0 Then
                            Dim numpedido As DataTable
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' This collects the movement ids of the cancelled document,
                                ' matched by folio, concept and document type 4.
                                numpedido = IClsDevuelveDts.DevuelveDTS("Mgw10010.Cidmovim01", "mgw10008 INNER JOIN mgw10010 ON mgw10008.ciddocum01=mgw10010.ciddocum01", "WHERE mgw10008.cfolio=" & lblFolio.Text & " AND mgw10008.ciddocum02 =4 AND Mgw10008.Cidconce01=" & cmbTipo.SelectedValue.ToString.Trim, 3).Tables(0)

                            Else
                                numpedido = IClsDevuelveDts.DevuelveDTS("M10.CIDMOVIMIENTO", "admDocumentos M8 INNER JOIN admMovimientos M10 ON M8.CIDDOCUMENTO=M10.CIDDOCUMENTO", "WHERE M8.cfolio=" & lblFolio.Text & " AND M8.CIDDOCUMENTO=4 AND M8.CIDCONCEPTODOCUMENTO=" & cmbTipo.SelectedValue.ToString.Trim, 14).Tables(0)
                            End If
                            ' The server date stamps the lot entries. AdminPAQ gets an unquoted
                            ' {^yyyy/MM/dd} literal, and the other system gets a quoted yyyyMMdd
                            ' string.
                            Dim mifechs = IClsLlenaControl.FechaServer()
                            For x = 0 To numpedido.Rows.Count - 1
                                Dim dtsLote As DataTable
                                ' These are the shipment lines whose Movfinal points at this
                                ' movement, which TsbGuardar_Click set when it billed them.
                                dtsLote = IClsDevuelveDts.DevuelveDTS("Cidprodu01,lote,Cantidad,Cidalmacen,Movorigen", "Mov_embarque", "WHERE Movfinal=" & numpedido.Rows(x)(0), 11).Tables(0)
                            If dtsLote.Rows.Count > 0 Then
                                For y As Integer = 0 To dtsLote.Rows.Count - 1
                                Dim cidprodsql As String = dtsLote.Rows(y)(0)
                                    Dim loteinsql As String = dtsLote.Rows(y)(1)
                                    Dim Cidalmacen As String = dtsLote.Rows(y)(3)
                                ' A result of "NULL" means there is no stock row for this product,
                                ' lot and warehouse, so one is inserted holding the shipped
                                ' quantity. Otherwise the quantity is added to it, so 30 units
                                ' with 5 returned become 35.
                                Dim t As String = IClsDevuelveDts.DevuelveValor("Cunidades", "acumuladolotestk", "WHERE Cidprodu01=" & cidprodsql & " and Lote='" & loteinsql & "' and Cidalmacen=" & Cidalmacen, "S")
                                If t <> "NULL" Then
                                    Dim cantifinal As Double = CDbl(t) + CDbl(dtsLote.Rows(y)(2))
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        IClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & cantifinal & ",Ufentrada=" & mifechs.ToString("{^yyyy/MM/dd}") & "WHERE Cidprodu01=" & cidprodsql & " and Lote='" & loteinsql & "' and Cidalmacen=" & Cidalmacen)
                                    Else
                                        IClsManttoTablas.operacion("UPDATE acumuladolotestk SET Cunidades=" & cantifinal & ",Ufentrada='" & mifechs.ToString("yyyyMMdd") & "' WHERE Cidprodu01=" & cidprodsql & " and Lote='" & loteinsql & "' and Cidalmacen=" & Cidalmacen)
                                    End If
                                Else
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        IClsManttoTablas.operacion("INSERT INTO acumuladolotestk (Cidprodu01,Cunidades,lote,Fechae,Ufentrada,Ufsalida,Disponible,Existencia,Cidalmacen,excedente) VALUES (" & cidprodsql & "," & dtsLote.Rows(y)("Cantidad") & ",'" & loteinsql & "'," & mifechs.ToString("{^yyyy/MM/dd}") & "," & mifechs.ToString("{^yyyy/MM/dd}") & "," & mifechs.ToString("{^yyyy/MM/dd}") & ",0,0," & Cidalmacen & ",0)")
                                    Else
                                        IClsManttoTablas.operacion("INSERT INTO acumuladolotestk (Cidprodu01,Cunidades,lote,Fechae,Ufentrada,Ufsalida,Disponible,Existencia,Cidalmacen,excedente) VALUES (" & cidprodsql & "," & dtsLote.Rows(y)("Cantidad") & ",'" & loteinsql & "','" & mifechs.ToString("yyyyMMdd") & "','" & mifechs.ToString("yyyyMMdd") & "','" & mifechs.ToString("yyyyMMdd") & "',0,0," & Cidalmacen & ",0)")
                                    End If

                                End If

                                ' The pending counts on the origin movement and its document are
                                ' read so the shipped quantity can be given back.
                                Dim cantidadenmov As Double
                                Dim docuorigenstr As Long
                                Dim canridadenped As Double
                                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                    cantidadenmov = IClsDevuelveDts.DevuelveValor("Cunidade03", "Mgw10010", "WHERE Cidmovim01=" & dtsLote.Rows(y)(4), "S")
                                    docuorigenstr = IClsDevuelveDts.DevuelveValor("Ciddocum01", "Mgw10010", "WHERE Cidmovim01=" & dtsLote.Rows(y)(4), "S")
                                    canridadenped = IClsDevuelveDts.DevuelveValor("Cunidade01", "Mgw10008", "WHERE Ciddocum01=" & docuorigenstr, "S")

                                Else
                                    cantidadenmov = IClsDevuelveDts.DevuelveValor("CUNIDADESPENDIENTES", "admMovimientos", "WHERE CIDMOVIMIENTO=" & dtsLote.Rows(y)(4), "S")

                                    docuorigenstr = IClsDevuelveDts.DevuelveValor("CIDDOCUMENTO", "admMovimientos", "WHERE CIDMOVIMIENTO=" & dtsLote.Rows(y)(4), "S")
                                    canridadenped = IClsDevuelveDts.DevuelveValor("CUNIDADESPENDIENTES", "admDocumentos", "WHERE CIDDOCUMENTO=" & docuorigenstr, "S")

                                End If

                                ' This reverses the save's subtraction. A movement left with 6
                                ' pending and 4 shipped returns to 10, and a document at 21
                                ' returns to 25.
                                cantidadenmov = cantidadenmov + dtsLote.Rows(y)("Cantidad")
                                canridadenped = canridadenped + dtsLote.Rows(y)("Cantidad")
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        IClsManttoTablas.operacion("UPDATE Mgw10010 SET Cunidade03=" & cantidadenmov & " WHERE  Cidmovim01=" & dtsLote.Rows(y)(4))
                                        IClsManttoTablas.operacion("UPDATE Mgw10008 SET Cunidade01=" & canridadenped & " WHERE  Ciddocum01=" & docuorigenstr)

                                        ' This sets the origin-movement field to 0 on the movement
                                        ' named in Movorigen.
                                        IClsManttoTablas.operacion("UPDATE Mgw10010 SET Cidmovto02=0 WHERE Cidmovim01=" & dtsLote.Rows(y)(4))
                                    Else
                                        IClsManttoTablas.operacion("UPDATE admMovimientos SET CUNIDADESPENDIENTES=" & cantidadenmov & " WHERE  CIDMOVIMIENTO=" & dtsLote.Rows(y)(4))
                                        IClsManttoTablas.operacion("UPDATE admDocumentos SET CUNIDADESPENDIENTES=" & canridadenped & " WHERE  CIDDOCUMENTO=" & docuorigenstr)
                                        IClsManttoTablas.operacion("UPDATE admMovimientos SET CIDMOVTOORIGEN=0 WHERE CIDMOVIMIENTO=" & dtsLote.Rows(y)(4))


                                    End If
                                Next
                                ' Once all lot lines of this movement are processed, every
                                ' shipment line that pointed at it gets Movfinal = 0, undoing the
                                ' link that the save handler wrote.
                                IClsManttoTablas.operacion("UPDATE mov_embarque SET Movfinal=0 WHERE Movfinal=" & numpedido.Rows(x)(0))
                                    End If
                            Next

                            ' After the confirmation, the form is locked and the shipment list
                            ' reloads in the background.
                            MsgBox("La factura " & lblFolio.Text & " ya fue cancelada y el embarque ha sido reactivado", vbInformation)
                            IClsLlenaControl.Mensaje(LblInfo, PictureBox2, "Espere un momento... proceso activo", enmBuscando)

                            IClsLlenaControl.BloqueaControl(Me, True)

                            BackgroundWorker1.RunWorkerAsync()
                        Else
                            ' A nonzero result from the cancel itself is shown here, and the stock
                            ' and pending counts are left unchanged.
                            MensajeError(lError)
                        End If
                    End If
                End If
                ' In the cancel branch the panel and fields are cleared whatever the user answered
                ' and whether or not the SDK calls succeeded.
                Panel3.Visible = False
                dgvDocumento.Rows.Clear()
                txtCli.Text = ""
                txtDir.Text = ""
                txtIva.Text = ""
                txtObserv.Text = ""
                txtrfc.Text = ""
                txtSub.Text = ""
                txtTotal.Text = ""
                lblCont.Text = ""
                lblTotal.Text = ""

            End If
            Exit Sub
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
