' Lets the user pick a planned production-order component and loads its quantity, unit and raw
' materials into the form. btnComponente_Click checks that a movement type is chosen and, with
' planning on, that the order has something planned, then calls buscaComp. buscaComp parses the
' order text in CmbOrdPro and fills the shared search fields GCampo1 to GCampo3, Gtabla and
' GCondicion before opening the search. It then reads the chosen row back from FrmGen002_Busquedas
' into identif, sSerMov and the text boxes, and only then calls llenaMp. buscarLista tells whether
' a product code is already in lstCaracteristicas.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Data.OleDb
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form


    Private Sub DgvComponente_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles DgvComponente.KeyPress
    End Sub

#Region "ComboBoxPartida"
    

    ''' <summary>
    ''' Enter is turned into Tab, so focus moves on and the LostFocus handler below runs agregar.
    ''' </summary>
    Private Sub TxtIdent_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub TxtIdent_LostFocus(sender As Object, e As System.EventArgs)
        agregar()
    End Sub
#End Region

    Private Sub btnComponente_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnComponente.Click
        ' An empty movement type stops here with a message, and no search is opened.
        If TxtTipo.Text <> "" Then
            ' With planning on, the order must have some planned quantity, and a sum of zero stops
            ' the search. The key is built as orden+folio+'->'+tipodoc, plus '_'+seriedoc when
            ' there is a series, to match the CmbOrdPro text, e.g. 12F001->OP_A.
            If chkPlanea.Checked Then
                If sTipoSistema = "AdminPAQ" Then
                    If Me.iclsDevuelveDts.DevuelveValor("sum(producir)", "planea_produccion", "WHERE IIF(seriedoc='',LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc)),LTRIM(RTRIM(str(orden)+folio+'->'+planea_produccion.tipodoc+'_'+seriedoc)))='" & Me.CmbOrdPro.Text.Trim.Replace("'", "''") & "'", "I") = "0" Then
                        ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "No se ha planeado ningún componente de la orden de producción", 927)
                        Me.picMsg.Focus()
                        Exit Sub
                    End If
                Else
                    ' This is the same check for the other schemas, written with CASE instead of
                    ' IIF and also treating a NULL series as empty.
                    If Me.iclsDevuelveDts.DevuelveValor("sum(producir)", "planea_produccion", "WHERE CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN LTRIM(RTRIM(str(orden)+folio+'->'+RTRIM(LTRIM(planea_produccion.tipodoc)))) ELSE LTRIM(RTRIM(str(orden)+folio+'->'+RTRIM(LTRIM(planea_produccion.tipodoc))+'_'+seriedoc)) END='" & Me.CmbOrdPro.Text.Trim.Replace("'", "''") & "'", "I") = "0" Then
                        ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "No se ha planeado ningún componente de la orden de producción", 167)
                        Me.picMsg.Focus()
                        Exit Sub
                    End If
                End If
            End If
            buscaComp()
        Else
            ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "Debes elegir el tipo de movimiento", 23)
            Me.picMsg.Focus()
        End If
    End Sub

    Private Sub buscaComp()
        Try
            Dim recepcion, orden As String
            Dim i As Integer
            ' The order text is split in two: recepcion keeps what comes before the series and the
            ' first '-', and orden keeps what follows '>'. For 12F001->OP_A this gives recepcion
            ' 12F001 and orden OP. Text with no '-' makes Substring throw, and the catch only
            ' shows its message.
            recepcion = Me.CmbOrdPro.Text
            If recepcion.Contains("_") = True Then
                recepcion = recepcion.Substring(0, recepcion.IndexOf("_"))
            End If
            recepcion = recepcion.Substring(0, recepcion.IndexOf("-"))
            orden = Me.CmbOrdPro.Text.Trim
            If orden.Contains("_") = True Then
                orden = orden.Substring(0, orden.IndexOf("_"))
            End If
            orden = orden.Substring(orden.IndexOf(">") + 1)

            'Inserta componentes a la requisicion del producto terminado 
            If sTipoSistema = "AdminPAQ" Then
                ' The search form reads these shared fields. Its code column joins the product
                ' code and serie with '->', so the code is cut at the last '>' further down.
                GCampo1 = "ALLTRIM(Ccodigop01) + '->' + ALLTRIM(STR(serie))"
                GCampo2 = "ALLTRIM(MGW10005.Cnombrep01)+'-->'+ ALLTRIM(nombre)"
                GCampo3 = "ident"
                Gtabla = "Planea_Produccion INNER JOIN MGW10005 ON Planea_Produccion.Idprodu01=MGW10005.Cidprodu01 INNER JOIN procesos ON planea_produccion.proceso=procesos.clave"
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                GCampo1 = "Ccodigoproducto + '->' + LTRIM(STR(serie))"
                GCampo2 = "admProductos.Cnombreproducto+'-->'+ nombre"
                GCampo3 = "ident"
                Gtabla = "Planea_Produccion INNER JOIN admProductos ON Planea_Produccion.Idprodu01=admProductos.Cidproducto INNER JOIN procesos ON planea_produccion.proceso=procesos.clave"
            Else
                GCampo1 = "orgProduct.ProductKey + '->' + LTRIM(STR(Planea_Produccion.serie))"
                GCampo2 = "orgProduct.ProductName +'-->'+ procesos.nombre"
                GCampo3 = "Planea_Produccion.ident"
                Gtabla = "Planea_Produccion INNER JOIN orgProduct ON Planea_Produccion.Idprodu01=orgProduct.ProductID INNER JOIN procesos ON planea_produccion.proceso=procesos.clave"
            End If
            Dim vacios As String = ""
            If chkPlanea.Checked Then
                ' With planning on, only rows with something left to produce are offered.
                vacios = " and producir>0"
            End If
            If sTipoSistema = "AdminPAQ" Then
                ' The filter ends in AND so the search can append its own clause. It limits rows
                ' to sections 1 and 2, state 0, no destination movement, and the parsed order,
                ' tipodoc and txtSerieDoc series.
                GCondicion = "WHERE (seccion=1 OR seccion=2) AND ALLTRIM(STR(orden,50))+ALLTRIM(folio)='" & recepcion.Replace("'", "''") & "' AND Ctipopro01 <> 2 AND fcierre = {/ /} AND Estado=0 AND Movdestino=0 and tipodoc='" & orden.Replace("'", "''") & "' AND seriedoc='" & txtSerieDoc.Text.Replace("'", "''") & "'" & vacios & " AND "
            ElseIf sTipoSistema = "LORLEREL I COMERCIAL" Then
                GCondicion = "WHERE (seccion=1 OR seccion=2) AND RTRIM(LTRIM(STR(orden,50)))+RTRIM(LTRIM(folio))='" & recepcion.Replace("'", "''") & "' AND CTIPOPRODUCTO <> 2 AND Estado=0 AND Movdestino=0 and tipodoc='" & orden.Replace("'", "''") & "' AND seriedoc='" & txtSerieDoc.Text.Replace("'", "''") & "'" & vacios & " AND "
            Else
                GCondicion = "WHERE (Planea_Produccion.seccion=1 OR Planea_Produccion.seccion=2) AND RTRIM(LTRIM(STR(Planea_Produccion.orden)))+RTRIM(LTRIM(Planea_Produccion.folio))='" & recepcion.Replace("'", "''") & "' AND orgProduct.ProductTypeID <> 4 AND Planea_Produccion.Estado=0 AND Planea_Produccion.Movdestino=0 and Planea_Produccion.tipodoc='" & orden.Replace("'", "''") & "' AND seriedoc='" & txtSerieDoc.Text.Replace("'", "''") & "'" & vacios & " AND "
            End If
            ' The search writes its pick into FrmGen002_Busquedas. An empty GCodigo means nothing
            ' was chosen and the rest is skipped.
            Me.IClsConfiguraControl.BuscaF3(Me.TxtCodigo, 20, 20, Nothing)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                ' Mid is 1-based and LastIndexOf is 0-based. For ABC->5 the length is 4 - 1 = 3,
                ' so the code is ABC and the '->' is dropped.
                Me.TxtCodigo.Text = Mid(FrmGen002_Busquedas.GCodigo, 1, (FrmGen002_Busquedas.GCodigo.LastIndexOf(">") - 1))
                identif = FrmGen002_Busquedas.Gidentificador
                txtDescComp.Text = FrmGen002_Busquedas.GDescripcion
                Dim factconv As Double = iclsDevuelveDts.DevuelveValor("factconv", "unidad_conversion inner join planea_produccion on unidad_conversion.cidprodu01=planea_produccion.idprodu01", "where planea_produccion.ident=" & identif, "I")
                Dim cantidad, totalprod As Double
                Dim sIdent As String
                totalprod = iclsDevuelveDts.DevuelveValor("totalprod", "planea_produccion", "WHERE ident=" & identif, "S")
                ' Configuration row 44 of document type 102 decides whether the quantity comes
                ' from Producir or from cantidad.
                If iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S") Then
                    cantidad = iclsDevuelveDts.DevuelveValor("Producir", "planea_produccion", "WHERE ident=" & identif, "S")
                Else
                    cantidad = iclsDevuelveDts.DevuelveValor("cantidad", "planea_produccion", "WHERE ident=" & identif, "S")
                End If
                ' A conversion factor of zero leaves the quantity unconverted. Otherwise, for
                ' example, 2.5 with factor 4 shows 10.
                If factconv <> 0 Then
                    cantidad = cantidad * factconv
                End If
                ' With no quantity, the total produced is shown instead, formatted without a
                ' leading zero or parentheses.
                If cantidad = 0 Then
                    Me.txtCant.Text = FormatNumber(totalprod, iDecimalesUnidades, TriState.False, TriState.False, TriState.True)
                Else
                    Me.txtCant.Text = FormatNumber(cantidad, iDecimalesUnidades, TriState.True, TriState.True, TriState.True)
                End If

                If sTipoSistema = "AdminPAQ" Then
                    Me.txtUnidMed.Text = Me.iclsDevuelveDts.DevuelveValor("cnombreu01", "planea_produccion INNER JOIN mgw10005 on planea_produccion.idprodu01=mgw10005.cidprodu01 INNER JOIN mgw10026 ON mgw10005.cidunida01=mgw10026.cidunidad", "WHERE ident=" & identif, "S").Trim
                Else
                    Me.txtUnidMed.Text = Me.iclsDevuelveDts.DevuelveValor("CNOMBREUNIDAD", "planea_produccion inner join admProductos on planea_produccion.idprodu01=admProductos.CIDPRODUCTO inner join admUnidadesMedidaPeso on admProductos.CIDUNIDADBASE=admUnidadesMedidaPeso.CIDUNIDAD", "WHERE ident=" & identif, "S").Trim
                End If

                ' The lookup returns the text NULL when the component has no integrated mold for
                ' this order, and that sets bMoldeInt to False.
                sIdent = iclsDevuelveDts.DevuelveValor("moldeintegrador.id_molde", "planea_produccion INNER JOIN moldes ON planea_produccion.molde=moldes.codigo_m INNER JOIN moldeintegrador ON moldes.id_molde=moldeintegrador.id_molde and planea_produccion.idprodu01=moldeintegrador.Idprodu01", "WHERE Ltrim(STR(orden)+ folio + '->' + RTRIM(tipodoc))='" & CmbOrdPro.Text.Split("_"c)(0).Trim.Replace("'", "''") & "' AND padre='0' AND producir>0 AND ident=" & identif, "S").Trim
                If sIdent <> "NULL" Then
                    bMoldeInt = True
                Else
                    bMoldeInt = False
                End If

                ' With the same flag on, the component must have an initial date in the plan.
                ' AdminPAQ stores an empty date as {/ /} and the other schemas as ''.
                If Me.iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim Then
                    If sTipoSistema = "AdminPAQ" Then
                        sIdent = Me.iclsDevuelveDts.DevuelveValor("Ident", "planea_produccion", "WHERE Ident=" & identif & " AND finicial<>{/ /}", "S").Trim
                    Else
                        sIdent = Me.iclsDevuelveDts.DevuelveValor("Ident", "planea_produccion", "WHERE Ident=" & identif & " AND finicial<>''", "S").Trim
                    End If
                    If sIdent <> "NULL" Then
                        ' sSerMov takes what follows the '->', e.g. ABC->5 gives 5, and it is set
                        ' before llenaMp runs.
                        sSerMov = Mid(FrmGen002_Busquedas.GCodigo, FrmGen002_Busquedas.GCodigo.LastIndexOf(">") + 2)
                        llenaMp()
                    Else
                        ' A component with no initial date clears the code, description and
                        ' quantity, so nothing is loaded.
                        MsgBox("El componente seleccionado no esta programado en la orden de producción", MsgBoxStyle.Exclamation)
                        txtDescComp.Text = ""
                        txtCant.Text = ""
                        TxtCodigo.Text = ""
                    End If
                Else
                    Dim XComillas As String
                    ' The separator between tipodoc and seriedoc in the SQL key follows
                    ' txtOrdProd: '_' when it contains one, and nothing otherwise.
                    If txtOrdProd.Text.Contains("_") = True Then
                        XComillas = "'_'"
                    Else
                        XComillas = "''"
                    End If
                    Dim totalpr As String = Me.iclsDevuelveDts.DevuelveValor("sum(totalprod)", "planea_produccion", "WHERE RTRIM(LTRIM(STR(orden,50))) +LTRIM(RTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+" & XComillas & "+RTRIM(LTRIM(seriedoc)) = '" & txtOrdProd.Text.Replace("'", "''") & "'", "S")
                    ' A sum over no rows comes back as the text NULL and counts as zero.
                    If totalpr = "NULL" Then
                        totalpr = "0"
                    End If
                    ' When the order has no recorded total, each plan row gets totalprod set to
                    ' its own cantidad, with one UPDATE per row.
                    If totalpr = 0 Then
                        Dim dt As DataTable = Me.iclsDevuelveDts.DevuelveDTS("ident,cantidad", "planea_produccion", "WHERE LTRIM(STR(orden,50)) + RTRIM(LTRIM(folio)) + '->' + RTRIM(LTRIM(tipodoc))+" & XComillas & "+RTRIM(LTRIM(seriedoc)) = '" & txtOrdProd.Text.Replace("'", "''") & "'", 1).Tables(0)
                        For idSer As Integer = 0 To dt.Rows.Count - 1
                            iclsManttoTablas.operacion("UPDATE planea_produccion SET totalprod=" & dt(idSer)(1) & " WHERE ident=" & dt(idSer)(0))
                        Next
                    End If
                    sSerMov = Mid(FrmGen002_Busquedas.GCodigo, FrmGen002_Busquedas.GCodigo.LastIndexOf(">") + 2)
                    llenaMp()
                    ' The loop stops one row before the end of DgvComponente. A row whose column 1
                    ' product has control code 3 is added once: buscarLista returning False, which
                    ' equals 0, means the column 0 code is not yet listed.
                    For i = 0 To DgvComponente.Rows.Count - 2
                        If iclsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "ccontrol01", "CCONTROLEXISTENCIA"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admProductos"), IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & DgvComponente.Rows(i).Cells(1).Value & "'", "I") = 3 Then
                            If buscarLista(DgvComponente.Rows(i).Cells(0).Value) = 0 Then
                                ' llenarLista receives the product id looked up from the column 0
                                ' code, the column 3 value and 1.
                                llenarLista(iclsDevuelveDts.DevuelveValor(IIf(sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"), IIf(sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & DgvComponente.Rows(i).Cells(0).Value & "'", "I"), DgvComponente.Rows(i).Cells(3).Value, 1)
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each list entry is comma-separated with the product code first. The first match returns
    ''' True, and an empty list gives False.
    ''' </summary>
    Function buscarLista(ByVal sCodProd As String) As Boolean
        buscarLista = False
        For idb As Integer = 0 To lstCaracteristicas.Count - 1
            Dim sCom() As String = lstCaracteristicas(idb).Split(",")
            If sCom(0) = sCodProd Then
                buscarLista = True
                Exit For
            End If
        Next
    End Function

End Class
