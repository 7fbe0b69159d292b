' Suspends the production order selected in the grid. It rejects grouped orders, splits the order
' type and series out of the combo text, and reads the order's tracking state. It refuses states 8
' and 9 and orders whose MRP has run. Once the user confirms and passes the access check, it logs
' the suspension with the chosen reason and zeroes the explosion flag in seguimiento. It then
' zeroes the matching movement amount in whichever inventory tables apply. SqlTexto escapes every
' text value spliced into these SQL strings, while numeric values are concatenated as they are.
Partial Public Class FrmPln02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a SQL string literal, so O'Neil
    ''' becomes O''Neil; Nothing is returned unchanged.
    ''' </summary>
    Private Function SqlTexto(ByVal sValor As String) As String
        If sValor Is Nothing Then Return sValor
        Return sValor.Replace("'", "''")
    End Function

    Private Sub cmdSuspender_Click(sender As Object, e As EventArgs) Handles cmdSuspender.Click
        Dim iEstado As Int16
        Try
            ' SelOrden must succeed before the grid's current row is read.
            If SelOrden() = False Then Exit Sub

            Dim lidCuenta As Integer

            ' Negative values are refused as grouped orders; a non-numeric cell throws
            ' and lands in the Catch.
            lidCuenta = Trim(grdPartidas.CurrentRow.Cells("MOVDESTINO").Value)
            If lidCuenta < 0 Then
                Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "No se puede Suspender una orden agrupada... ", 4193)
                Exit Sub
            Else
                Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 4)
            End If

            Dim lidOrden As Integer
            Dim sOrden As String
            Dim sSerie As String
            Dim sFolio As String
            Dim sClave As String
            Dim idPar As Integer
            Dim bVfy As Byte

            lidOrden = grdPartidas.CurrentRow.Cells("orden").Value
            sOrden = cboOrdenP.Text.Trim
            sSerie = ""
            ' Keeps only the text after the first '>', so "12F->P_A" becomes "P_A"; with no '>'
            ' IndexOf gives -1 and the whole text is kept.
            sOrden = sOrden.Substring(sOrden.IndexOf(">") + 1)

            ' A '_' splits the remainder into type and series, so "P_A" gives sOrden "P" and
            ' sSerie "A"; without '_' the series stays empty.
            If sOrden.Contains("_") = True Then
                sSerie = sOrden.Substring(sOrden.IndexOf("_") + 1)
                sOrden = sOrden.Substring(0, sOrden.IndexOf("_"))
            End If

            ' The folio key that locates the line number inside sLote comes from the concept row
            ' with ident 3 and ctipodoc 1000.
            sFolio = ICLSDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=3 and ctipodoc=1000", "S").Trim
            ' Reads four characters starting four past where sFolio occurs in sLote; if sFolio is
            ' absent, IndexOf gives -1 and reading starts at 3.
            idPar = sLote.Substring(sLote.IndexOf(sFolio) + 4, 4)

            'Validamos el estado del pedido
            dttEstadoPedido = ICLSDevuelveDts.DevuelveDTS("Clave, Ident", "tblconceptostk TC inner join seguimiento S on TC.ident=S.estado", " where S.cFolio=" & lidOrden & " and ctipodoc=10 and tipodoc='" & SqlTexto(sOrden) & "' and partida=" & idPar & " and s.serie='" & SqlTexto(sSerie) & "'", 0).Tables(0)
            ' If no tracking row matches, iEstado stays 0 and the label is unchanged; after
            ' confirmation a 0 falls through to the "other state" message.
            If dttEstadoPedido.Rows.Count > 0 Then
                lblEstadoM.Text = Trim(dttEstadoPedido.Rows(0).Item("Clave"))
                iEstado = dttEstadoPedido.Rows(0).Item("Ident")
            End If

            sClave = cboOrdenP.Text.Trim
            If Not (iEstado = 9 Or iEstado = 8) Then

                Dim sCampoSerie As String = Nothing
                ' The series suffix joins the SQL key expression only when the combo text has '_',
                ' so the built key has the same shape as the combo text it is compared with.
                If sClave.Contains("_") = True Then
                    sCampoSerie = "'_'+RTRIM(LTRIM(seriedoc))"
                Else
                    sCampoSerie = "''"
                End If
                bVfy = ICLSDevuelveDts.DevuelveBand("mrp", "Planea_Produccion", " Where RTRIM(LTRIM(str(Orden)))+RTRIM(LTRIM(folio))+'->'+RTRIM(LTRIM(tipodoc))+" & sCampoSerie & "='" & SqlTexto(sClave) & "' and Mrp>0")
                ' When DevuelveBand returns 1 for a matching Planea_Produccion row with Mrp > 0,
                ' the order is refused and nothing is written.
                If bVfy = 1 Then
                    MessageBox.Show("La Orden no se puede borrar, el MRP ya ha sido ejecutado para este pedido, o ya tiene salidas de MP", "Atención", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    ' Button2 (No) is the default, so pressing Enter does not suspend.
                    If MessageBox.Show("¿El motivo de Suspensión es el correcto?", "Petición de Suspensión", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = vbYes Then
                        If iEstado = 4 Or iEstado = 7 Then
                            'Validamos Usuario, Nombre y Contraseña
                            If ValidaUsuario(Trim(mskAcceso.Text)) = 4 Then
                                Dim _MtoCan As Integer
                                _MtoCan = CboMotivoS.SelectedValue
                                Dim sEstado As Int16
                                sEstado = 3

                                'Cancelamos el Pedido
                                idPar = sLote.Substring(sLote.IndexOf(sFolio) + 4, 4)
                                ' The log takes the reason selected in CboMotivoS; its series
                                ' argument comes from txtSerieDoc, not from the parsed sSerie.
                                Call IClsManttoTablas.mtoSeguimientoLog(lidOrden, 0, 0, _MtoCan, "", ".F.", ".F.", sOrden,
                                                                        txtSerieDoc.Text, idPar)

                                'Movemos sus relaciones a cero
                                Call IClsManttoTablas.operacion("update seguimiento set explo=0 where cfolio=" & lidOrden & " and tipodoc='" & SqlTexto(sOrden) & "' and SERIE='" & SqlTexto(sSerie) & "' and tipodoc='" & SqlTexto(sOrden) & "'")

                                'Movemos su existencia actual a ORDEN SUSPENDIDA
                                dttEstadoPedido = ICLSDevuelveDts.DevuelveDTS("Clave, Ident", "tblconceptostk TC inner join seguimiento S on TC.ident=S.estado", " where S.cFolio=" & lidOrden & " and ctipodoc=10 and S.tipodoc='" & SqlTexto(sOrden) & "' and serie='" & SqlTexto(sSerie) & "' and partida=" & idPar, 0).Tables(0)

                                'Reversamos la Salida del inventario
                                If sOrden = "P" Then
                                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                        Call IClsManttoTablas.operacion("update mgw10010 set cimporte01=0 where cidmovim01=" & ICLSDevuelveDts.DevuelveValor("M10.cidmovim01", "mgw10008 M08 inner join mgw10010 M10 on M08.ciddocum01=M10.ciddocum01 inner join mgw10006 M06 on M06.cidconce01=m08.cidconce01", "where CFOLIO=" & lidOrden & "and CSERIEDO01='" & SqlTexto(sSerie) & "' and M06.CCODIGOC01='" & SqlTexto(txtCodConcep.Text) & "' and M10.CNUMEROM01=" & idPar * 256, "I"))

                                    Else
                                        Call IClsManttoTablas.operacion("update admMovimientos set CIMPORTEEXTRA1=0 where CIDMOVIMIENTO=" & ICLSDevuelveDts.DevuelveValor("M10.CIDMOVIMIENTO", "admDocumentos M08 inner join admMovimientos M10 on M08.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join admConceptos M06 on M06.CIDCONCEPTODOCUMENTO=m08.CIDCONCEPTODOCUMENTO", "where CFOLIO=" & lidOrden & "and CSERIEDOCUMENTO='" & SqlTexto(sSerie) & "' and M06.CCODIGOCONCEPTO='" & SqlTexto(txtCodConcep.Text) & "' and CNUMEROMOVIMIENTO=" & idPar, "I"))
                                    End If
                                Else
                                    Call IClsManttoTablas.operacion("update transacciomovi set costo=0 where idmovi=" & ICLSDevuelveDts.DevuelveValor("idmovi", "transacciodocto M08 inner join transacciomovi M10 on M08.iddocto=m10.iddocto", "where M08.concep='OP' and folio=" & lidOrden & " and serie='" & SqlTexto(sSerie) & "' and consec=" & idPar * 1000, "I"))
                                End If

                                If dttEstadoPedido.Rows.Count > 0 Then
                                    lblEstadoM.Text = Trim(dttEstadoPedido.Rows(0).Item("Clave"))
                                    iEstado = dttEstadoPedido.Rows(0).Item("Ident")
                                End If
                            End If
                        Else
                            Call ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "El pedido se encuentra en otro estado de responsabilidad", 1234)
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            ' Errors from reading the grid cells, from the sLote substring or from any query end
            ' up here as a plain message box.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
