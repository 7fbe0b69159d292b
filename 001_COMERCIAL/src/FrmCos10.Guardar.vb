' Saves a cost prorating. It first stops if the folio is already in tblDistribucion, or if any
' order's documents are already posted. It then adds up the prorated amount for each order and
' product. Through the SDK, it adds that amount to the captured cost of each matching entry
' movement. Last, it records each prorated row in tblDistribucion and tblmovcostos. Most queries
' have an AdminPAQ branch on the mgw tables and another on the adm tables, and the catch block
' undoes the printed-flag and SDK state left open by the cost step.
Partial Public Class FrmCos10
    Inherits System.Windows.Forms.Form

    Private Sub tsbGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbGuardar.Click
        ' Set only while the SDK session is open, so the catch block ends the session only when
        ' one was started.
        Dim bSDKIniciado As Boolean = False
        ' Holds the id of the document whose printed flag is currently zeroed. It is Nothing the
        ' rest of the time, so the catch block restores a flag only when a cost change was
        ' interrupted.
        Dim sDocImpreso As String = Nothing
        Dim sImpreso As String = "1"
        Try
            Dim sFechaOrden As String
            Dim sCodigo, sCodProd, sCodMov As String
            Dim iid, iResp As Integer
            Dim mov As Double
            Dim sProd As String
            'VALIDACION DE EXISTENCIA DE FOLIO
            If iCLSdevuelveDts.DevuelveValor("folio", "tblDistribucion", "where folio=" & CLng(txtFolio.Text) & " group by folio", "S").Trim <> "NULL" Then
                MsgBox("El folio ya fue procesado")
                Exit Sub
            End If
            Dim scadena As String = Nothing
            Dim listaborrar As List(Of Integer) = New List(Of Integer)

            ' Runs in full before anything is written, so a posted order cancels the whole save
            ' with no changes made.
            For i As Integer = 0 To dgvProrrateo.Rows.Count - 1
                Dim tabla As DataTable
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    tabla = ClsFuncionesTK.ConsultaParametros("SELECT M10.CIDMOVIM01,M08.ciddocum01,cfolio,cestadoc01 FROM mgw10008 M08 INNER JOIN mgw10010 M10 ON M08.ciddocum01=M10.ciddocum01 where CIDDOCUM02=32 and CTEXTOEX01=@p0", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                Else
                    tabla = ClsFuncionesTK.ConsultaParametros("SELECT M10.CIDMOVIMIENTO,M08.ciddocumento,CFOLIO,CESTADOCONTABLE FROM admDocumentos M08 inner join admMovimientos M10 on M08.CIDDOCUMENTO=M10.CIDDOCUMENTO where M08.CIDDOCUMENTODE=32 and M10.CTEXTOEXTRA1=@p0", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                End If
                Dim sCadenaBO As String = ""
                For j As Integer = 0 To tabla.Rows.Count - 1
                    ' Column 3 is the posting status (cestadoc01 or CESTADOCONTABLE); only
                    ' documents with a status above 1 block the save.
                    If tabla(j).Item(3) > 1 Then
                        ' A folio is added to both the list and the message only when buscaFolio
                        ' returns True for it.
                        If buscaFolio(listaborrar, CInt(tabla(j).Item(2))) = True Then
                            listaborrar.Add(CInt(tabla(j).Item(2)))
                            scadena = scadena & tabla(j).Item(2) & ControlChars.Cr ' Linea agregada para visualizar los folios que no se podran procesar debido a que ya estan contabilizados
                        End If
                    End If
                Next
            Next

            'Funcion para verificar si el folio ya se contabilizo, si es asi desplegar un msgbox que muestre los Folios y evitar que los movimientos se afecten
            If scadena <> "" Then
                MsgBox("Los siguientes Folios ya fueron contabilizados, el proceso fue cancelado" & ControlChars.Cr & scadena)
                scadena = ""
                Exit Sub
            End If
            'Fin de la function para verificar Folios contabilizados

            'Asignacion del costo
            If dgvProrrateo.RowCount > 0 Then
                pgbProceso.Value = 0
                pnlProceso.Visible = True
                lstDistribucion.Clear()
                For i As Integer = 0 To dgvProrrateo.RowCount - 1
                    ' Rows with an empty cMP02 add nothing to the distribution.
                    If dgvProrrateo(cMP02.Name, i).Value Is Nothing = False Then
                        ' A result of 0 means a new entry. Any other value is read as a 1-based
                        ' position in lstDistribucion, hence the x - 1 below.
                        Dim x As Integer = buscaElemento(dgvProrrateo(cMP02.Name, i).Value, dgvProrrateo(cMP03.Name, i).Value)
                        If x = 0 Then
                            ' The amount is cFolio divided by cMP04; for example, 100 / 4 adds 25.
                            lstDistribucion.Add(New estDistribucion With {.orden = dgvProrrateo(cMP01.Name, i).Value, .codigo = dgvProrrateo(cMP02.Name, i).Value, .idMov = 0, .dCantidad = dgvProrrateo(cFolio.Name, i).Value / CDbl(dgvProrrateo(cMP04.Name, i).Value)})
                        Else
                            ' The element is copied out, changed and stored back, which updates
                            ' the list whether estDistribucion is a structure or a class.
                            Dim elemento As estDistribucion = lstDistribucion.Item(x - 1)
                            elemento.dCantidad += CDbl(dgvProrrateo(cFolio.Name, i).Value / CDbl(dgvProrrateo(cMP04.Name, i).Value))
                            lstDistribucion.Item(x - 1) = elemento
                        End If
                    End If
                Next
                iclsFuncionesSDK.iniciaSDK()
                ' Set right after the session starts, so an exception at any later point still
                ' ends it.
                bSDKIniciado = True
                For i As Integer = 0 To lstDistribucion.Count - 1
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sCodProd = iCLSdevuelveDts.DevuelveValorParametros("SELECT cidprodu01 FROM mgw10005 where ccodigop01=@p0", "S", lstDistribucion(i).codigo)
                    Else
                        sCodProd = iCLSdevuelveDts.DevuelveValorParametros("SELECT cidproducto FROM admproductos where ccodigoproducto=@p0", "S", lstDistribucion(i).codigo)
                    End If

                    Dim rs As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' Selects the entry movements of document type 32 whose extra text is the
                        ' order and whose product is the one found above.
                        rs = ClsFuncionesTK.ConsultaParametros("SELECT CIDMOVIM01,ciddocum01 FROM mgw10010 where CIDDOCUM02=32 and CTEXTOEX01=@p0 and CIDPRODU01=" & sCodProd, lstDistribucion(i).orden)
                    Else
                        rs = ClsFuncionesTK.ConsultaParametros("SELECT CIDMOVIMIENTO,ciddocumento FROM admMovimientos where CIDDOCUMENTODE=32 and CTEXTOEXTRA1=@p0 and CIDPRODUCTO=" & sCodProd, lstDistribucion(i).orden)
                    End If
                    For j As Integer = 0 To rs.Rows.Count - 1
                        ' Saves the document's current printed flag before zeroing it, so the same
                        ' value can be written back afterwards.
                        sImpreso = iCLSdevuelveDts.DevuelveValor("cimpreso", IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10008", "admDocumentos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "WHERE ciddocum01=", "WHERE CIDDOCUMENTO=") & rs(j)(1), "I")
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            Call iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=0 WHERE ciddocum01=" & rs(j)(1))
                        Else
                            Call iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=0 WHERE CIDDOCUMENTO=" & rs(j)(1))
                        End If
                        ' Recorded after the flag is zeroed, so the catch block can restore this
                        ' document if the SDK call throws.
                        sDocImpreso = CStr(rs(j)(1))

                        Dim iIDR As String
                        iIDR = CStr(rs(j)(0))
                        Dim nprecio As String
                        ' The new cost is the captured cost already stored plus the summed
                        ' prorated amount; for example, 120 + 25 gives 145.
                        nprecio = CDbl(iCLSdevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccostoca01", "CCOSTOCAPTURADO"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10010", "admmovimientos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidmovim01=" & iIDR, "where cidmovimiento=" & iIDR), "I")) + lstDistribucion(i).dCantidad
                        iResp = SDK_ADMW.fModificaCostoEntrada(iIDR, nprecio)
                        ' A non-zero SDK result does not stop the loop. The folio and product name
                        ' are added to scadena for the final message, and the printed flag is
                        ' still restored below.
                        If iResp <> 0 Then
                            MensajeError(iResp)
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                scadena = scadena & "Folio: " & iCLSdevuelveDts.DevuelveValor("cfolio", "mgw10008", "WHERE ciddocum01=" & rs(j)(1), "S") & " --> " & iCLSdevuelveDts.DevuelveValor("cnombrep01", "MGW10010 M10 inner join MGW10005 M05 on M10.cidprodu01=M05.cidprodu01", "WHERE cidmovim01=" & iIDR, "S") & ControlChars.Cr
                            Else
                                scadena = scadena & "Folio: " & iCLSdevuelveDts.DevuelveValor("cfolio", "admDocumentos", "WHERE CIDDOCUMENTO=" & rs(j)(1), "S") & " --> " & iCLSdevuelveDts.DevuelveValor("cnombreproducto", "admmovimientos M10 inner join admproductos M05 on M10.cidproducto=M05.cidproducto", "WHERE cidmovimiento=" & iIDR, "S") & ControlChars.Cr
                            End If
                        End If

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            Call iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=" & sImpreso & " WHERE ciddocum01=" & rs(j)(1))
                        Else
                            Call iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=" & sImpreso & " WHERE CIDDOCUMENTO=" & rs(j)(1))
                        End If
                        ' Cleared once the flag is back, so the catch block leaves documents that
                        ' are already restored alone.
                        sDocImpreso = Nothing

                    Next
                Next
                iclsFuncionesSDK.terminaSDK()
                ' The session is closed before the table inserts, so a later exception does not
                ' end it a second time.
                bSDKIniciado = False
                'Fin de asignacion del costo

                For i As Integer = 0 To dgvProrrateo.RowCount - 1
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        ' AdminPAQ gets a FoxPro strict date literal; the SQL branch gets a quoted
                        ' string.
                        sFechaOrden = "{^" & dtpFecha.Value.ToString("yyyy/MM/dd") & "}"
                    Else
                        sFechaOrden = "'" & dtpFecha.Value.ToString("yyyy/MM/dd") & "'"
                    End If

                    ' A row with an empty cMP06 only looks up sCodigo. Because sCodigo is declared
                    ' outside the loop, later rows use the product id found by the most recent
                    ' such row.
                    If dgvProrrateo.Item(cMP06.Name, i).Value Is Nothing = True Then

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sCodigo = iCLSdevuelveDts.DevuelveValorParametros("SELECT cidprodu01 FROM mgw10005 where ccodigop01=@p0", "I", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                        Else
                            sCodigo = iCLSdevuelveDts.DevuelveValorParametros("SELECT cidproducto FROM admproductos where ccodigoproducto=@p0", "I", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                        End If

                    Else

                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sProd = iCLSdevuelveDts.DevuelveValorParametros("SELECT cidprodu01 FROM mgw10005 where ccodigop01=@p0", "S", Convert.ToString(dgvProrrateo.Item(cMP02.Name, i).Value))
                        Else
                            sProd = iCLSdevuelveDts.DevuelveValorParametros("SELECT cidproducto FROM admproductos where ccodigoproducto=@p0", "S", Convert.ToString(dgvProrrateo.Item(cMP02.Name, i).Value))
                        End If

                        ' Unit cost is cFolio / cMP04 plus cMP05; for example, 100 / 4 + 10 gives
                        ' 35.
                        Dim sCostoUni As String = CDbl(dgvProrrateo.Item(cFolio.Name, i).Value / CDbl(dgvProrrateo.Item(cMP04.Name, i).Value)) + CDbl(dgvProrrateo.Item(cMP05.Name, i).Value)
                        ' Only the order from cMP01 is passed as a parameter; the other values are
                        ' concatenated. costonue is rounded to iDecimalesUnidades without digit
                        ' grouping, so CDbl can parse it back; for example, 35.456 with 2 decimals
                        ' becomes 35.46.
                        ClsFuncionesTK.ConsultaParametros("INSERT INTO tblDistribucion(folio,fecha,Ordenpro,idprodu01,idservic,cantidad,costouni,costoord,factor,resultad,composic,distribu,costonue) values(" & _
                                                        CLng(txtFolio.Text) & "," & sFechaOrden & ",@p0," & _
                                                        sProd & "," & sCodigo & "," & _
                                                        CDbl(dgvProrrateo.Item(cMP04.Name, i).Value) & "," & _
                                                        CDbl(dgvProrrateo.Item(cMP03.Name, i).Value) & "," & _
                                                        CDbl(dgvProrrateo.Item(cFolio.Name, i).Value) & "," & _
                                                        CDbl(dgvProrrateo.Item(cMP06.Name, i).Value) & "," & _
                                                        CDbl(dgvProrrateo.Item(cIdMovi.Name, i).Value) & "," & _
                                                        CDbl(dgvProrrateo.Item(idDocumento.Name, i).Value) & "," & _
                                                        CDbl(dgvProrrateo.Item(cFolio.Name, i).Value) & "," & _
                                                        CDbl(FormatNumber(sCostoUni, OdbConnection.iDecimalesUnidades, TriState.True, TriState.False, TriState.False)) & ")", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))

                        ' Takes the highest iddistri as the row just inserted, so it can be linked
                        ' to the cost movements below.
                        iid = CInt(iCLSdevuelveDts.DevuelveValor("top 1 iddistri", "tblDistribucion", "order by iddistri desc", "I"))

                        Dim rs As DataTable
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            rs = ClsFuncionesTK.ConsultaParametros("SELECT CIDMOVIM01,ciddocum01 FROM mgw10010 where CIDDOCUM02=32 and CTEXTOEX01=@p0 and CIDPRODU01=" & sProd, Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                        Else
                            rs = ClsFuncionesTK.ConsultaParametros("SELECT CIDMOVIMIENTO,ciddocumento FROM admMovimientos where CIDDOCUMENTODE=32 and CTEXTOEXTRA1=@p0 and CIDPRODUCTO=" & sProd, Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                        End If
                        ' Adds one 'SA' cost movement per matching entry movement.
                        For j As Integer = 0 To rs.Rows.Count - 1
                            Dim sidentificador As String
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                sidentificador = iCLSdevuelveDts.DevuelveValor("cfolio", "mgw10008", "WHERE ciddocum01=" & rs(j)(1), "S")
                            Else
                                sidentificador = iCLSdevuelveDts.DevuelveValor("cfolio", "admDocumentos", "WHERE CIDDOCUMENTO=" & rs(j)(1), "S")
                            End If

                            Dim iidoctos As String

                            ' Every movement inserted here has concept '99' and type 'SA'.
                            iidoctos = "SA"
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                ' The date format here is month-first, unlike the year-first value
                                ' written to tblDistribucion.
                                sFechaOrden = "{^" & dtpFecha.Value.ToString("MM/dd/yyyy") & "}"
                            Else
                                sFechaOrden = "convert(date,'" & dtpFecha.Value.ToString("MM/dd/yyyy") & "',101)"
                                ' The SQL branch ends with the unseparated yyyyMMdd string form,
                                ' overwriting the expression on the line above.
                                sFechaOrden = "'" & dtpFecha.Value.ToString("yyyyMMdd") & "'"
                            End If

                            ' The amount recorded is the new unit cost minus cCostoTotal; for
                            ' example, 35 - 30 gives 5.
                            mov = CDbl(sCostoUni) - CDbl(dgvProrrateo.Item(cCostoTotal.Name, i).Value)

                            ClsFuncionesTK.ConsultaParametros("INSERT INTO tblmovcostos(ordprod,costo,idprodu01,iddocto,cantidad,idmovim,fecha,concepto,tipo)VALUES(@p0," & _
                                                            mov & "," & _
                                                            sCodigo & "," & _
                                                            rs(j)(1) & "," & _
                                                            CDbl(dgvProrrateo.Item(cFolio.Name, i).Value) & "," & _
                                                            rs(j)(0) & "," & _
                                                            sFechaOrden & ",'99','" & _
                                                            iidoctos & "')", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))

                            Dim idMovCosto As Integer = CInt(iCLSdevuelveDts.DevuelveValor("top 1 idmovcosto", "tblmovcostos", "order by idmovcosto desc", "I"))

                            ' With several matching movements, the distribution row ends up linked
                            ' to the last one inserted.
                            Call iClsManttoTablas.operacion("UPDATE tblDistribucion SET idmovcosto=" & idMovCosto & " WHERE iddistri=" & iid)

                            sCodMov = CStr(rs(j)(0))

                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                sCodProd = iCLSdevuelveDts.DevuelveValor("cidprodu01", "mgw10010", "WHERE cidmovim01=" & sCodMov, "S").Trim
                            Else
                                sCodProd = iCLSdevuelveDts.DevuelveValor("CIDPRODUCTO", "admMovimientos", "WHERE CIDMOVIMIENTO=" & sCodMov, "S").Trim
                            End If

                            ' Sets the unit cost on the order's 'MN' movements for the product of
                            ' this movement.
                            ClsFuncionesTK.ConsultaParametros("UPDATE tblmovcostos SET costo=" & CDbl(sCostoUni) & " WHERE ordprod=@p0 and idprodu01=" & sCodProd & " and tipo='MN'", Convert.ToString(dgvProrrateo.Item(cMP01.Name, i).Value))
                        Next
                    End If

                    'FUNCION PARA CAMBIAR EL PORCENTAJE DE LA BARRA DE PROGRESO
                    Dim correc As Integer = i + 1
                    ' Gives the percentage of rows processed; for example, the 2nd row of 4 sets
                    ' 50.
                    pgbProceso.Value = CInt((correc * 100) / dgvProrrateo.RowCount)

                Next


                ' At this point scadena can only hold SDK cost errors, because posted folios
                ' already ended the save.
                If scadena = "" Then
                    MsgBox("El proceso termino de forma exitosa")
                Else
                    MsgBox("El proceso concluyó pero las siguientes folio causaron un error al momento de ser procesados" & ControlChars.Cr & scadena)
                End If
                pnlProceso.Visible = False
            Else
                MsgBox("No hay datos existentes para el prorrateo")
            End If
        Catch ex As Exception
            ' Writes back the flag saved before the interrupted SDK call.
            If sDocImpreso IsNot Nothing Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Call iClsManttoTablas.operacion("UPDATE mgw10008 SET cimpreso=" & sImpreso & " WHERE ciddocum01=" & sDocImpreso)
                Else
                    Call iClsManttoTablas.operacion("UPDATE admDocumentos SET CIMPRESO=" & sImpreso & " WHERE CIDDOCUMENTO=" & sDocImpreso)
                End If
            End If
            ' Ends the session only if the exception came between starting and ending it.
            If bSDKIniciado Then iclsFuncionesSDK.terminaSDK()
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
