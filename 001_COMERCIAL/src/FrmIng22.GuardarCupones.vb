' Saves coupon rows for a production order into tblCupones and writes one audit row per coupon
' into tblBitacora_Cupones. The save handler checks the header fields and password, then picks one
' of three coupon kinds from lblIdTipoCupon. The productive kind creates coupons for an order that
' has no active coupons yet, and the improductive and extraordinary kinds need one that already
' has them. Each inserted coupon takes the next bar code in sequence and is followed by a
' Generar_Bitacora call, and numeric form values are checked with ValorNumerico before they go
' into SQL text. After any branch, edited piece counts from the grid can be written back by bar
' code.
Imports System.Globalization
Imports COMERCIAL.Win
Imports Librerias.ClsManttoTablas
Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every path ends with a status message through ICLSLlenaControl.Mensaje, and any exception
    ''' goes to a message box. Rows inserted before an exception stay in place, because the loops
    ''' stop where the error occurs.
    ''' </summary>
    Private Sub tsbGuardar_Click(sender As System.Object, e As System.EventArgs) Handles tsbGuardar.Click
        Try
            ' An empty folio or pieces-per-bundle value skips all saving and clears the form
            ' through limpiar.
            If TxtFolio.Text <> "" And TxtPzaxBulto.Text <> "" Then
                Dim bn As Boolean = txtPwd.Text = claveUser
                If bn = True Then
                    ' Reads whether the order already has active coupons (estatus = 1). An empty
                    ' result or the text "NULL" is treated as having none, and each branch below
                    ' reads this in its own way.
                    Dim lbl_id_docto As String = iClsDevuelveDts.DevuelveValor("distinct id_docto", "tblCupones", "where id_docto = " + ValorNumerico(TxtIdDocto.Text) + " and estatus = 1", "S")
                    ' Bar codes start from the value max_barcode returns and rise by one for every
                    ' coupon inserted in this click, across every loop.
                    Dim cod_barra As Integer = max_barcode()
                    ' Branch "1" handles productive coupons, "2" improductive and "3"
                    ' extraordinary. Any other value inserts nothing but still reaches the grid
                    ' update below.
                    Dim validaBultos As Boolean = lblIdTipoCupon.Text = "1"
                    If validaBultos = True Then
                        ' Productive coupons may only be created once per order, so this branch
                        ' needs the order to have no active coupons.
                        Dim validaExiste As Boolean = lbl_id_docto = "" Or lbl_id_docto = "NULL"
                        If validaExiste = True Then
                            ' The implicit conversion to Integer rounds a fractional bundle total
                            ' to a whole number of bundles.
                            Dim bulto_final As Integer = Convert.ToDouble(txtTotalBultos.Text)
                            Dim dts As DataTable
                            ' Reads the product's activities in their assigned sequence, so each
                            ' bundle gets one coupon per activity, in that order.
                            dts = iClsDevuelveDts.DevuelveDTS("ag.idactivida as id_actividad, a.idProce as id_proceso", "tblasignacion ag inner join tblActividades a on ag.idactivida = a.idactivid", "where ag.IDPRODU01 = " & ValorNumerico(TxtIdProd.Text) & " order by ag.secuencia").Tables(0)
                            ' Remainder for a last, partial bundle. For example, 250 pieces at 100
                            ' per bundle gives 50.
                            Dim residuo_bulto As Double = Convert.ToDouble(TxtTotalProducir.Text) Mod Convert.ToDouble(TxtPzaxBulto.Text)
                            Dim piezas As Double = Convert.ToDouble(TxtPzaxBulto.Text)
                            If dts.Rows.Count > 0 Then
                                ' Bundles are numbered from 1 to the total. The inner loop makes
                                ' one coupon per activity, so 3 bundles × 4 activities gives 12
                                ' coupons with 12 consecutive bar codes.
                                For i = 1 To bulto_final
                                    For index = 0 To dts.Rows.Count - 1
                                        ' Only the last bundle takes the remainder. With 250
                                        ' pieces, 100 per bundle and 3 bundles, bundles 1 and 2
                                        ' get 100 and bundle 3 gets 50. When the remainder is 0,
                                        ' for example 300/100, every bundle keeps the full count.
                                        If residuo_bulto > 0 And i = txtTotalBultos.Text Then
                                            piezas = residuo_bulto
                                        End If
                                        ' Each productive row is created unprinted (Impreso 0) and
                                        ' active (Estatus 1), with no improductive concept or
                                        ' minutes (0, 0). The activity and process come from the
                                        ' current assignment row.
                                        IClsManttoTablas.operacion("Insert Into tblCupones (Id_docto, Id_prod, Id_act, Num_bulto, Num_piezas, Total_bult, Total_prod, Cod_barra, Fecha_crea, Id_user, Impreso, Estatus, Tipo_cupon, Id_ConImp, Min_CI, Id_proceso) 
                                                        values (" & ValorNumerico(TxtIdDocto.Text) & ", " & ValorNumerico(TxtIdProd.Text) & ", " _
                                                            & dts.Rows(index)("id_actividad") & ", " _
                                                            & i & ", " _
                                                            & piezas & ", " _
                                                            & ValorNumerico(txtTotalBultos.Text) & ", " _
                                                            & ValorNumerico(TxtTotalProducir.Text) & ", " _
                                                            & cod_barra & ", '" _
                                                            & Date.Now.ToString("yyyy-MM-dd") & "', " _
                                                            & IdUser & ", 0, 1, " _
                                                            & lblIdTipoCupon.Text & ", 0, 0, " _
                                                            & dts.Rows(index)("id_proceso") & ")")
                                        ' The Integer parameters of Generar_Bitacora convert the
                                        ' trimmed text here, in the caller, so a non-numeric
                                        ' document id raises its error inside this handler's Try.
                                        Generar_Bitacora(
                                            TxtIdDocto.Text.Trim,
                                            TxtFolio.Text.Trim,
                                            IdUser,
                                            dts.Rows(index)("id_actividad"),
                                            cod_barra,
                                            lblIdTipoCupon.Text,
                                            "CREACIÓN DE CUPÓN PRODUCTIVO",
                                            dts.Rows(index)("id_proceso"), 0)
                                        ' The bar code moves forward after every coupon, so no two
                                        ' rows from one save share a code.
                                        cod_barra += 1
                                    Next
                                Next
                                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proceso realizado correctamente", 1)
                                llenar_grid()
                            Else
                                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "El producto no tiene actividades asignadas", 2)
                            End If
                        Else
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Esta Orden de Producción ya esta registrada", 3)
                        End If
                    Else
                        ' Improductive coupons belong to an order that already has productive
                        ' ones, so they need an active coupon found for the document.
                        Dim validaIm As Boolean = lblIdTipoCupon.Text = "2"
                        If validaIm = True Then
                            Dim validaExiste As Boolean = lbl_id_docto <> "" And lbl_id_docto <> "NULL"
                            If validaExiste = True Then
                                ' All five improductive fields must be filled before any row is
                                ' written. Otherwise only a message is shown.
                                Dim val As Boolean = txtCodProceso.Text <> "" And txtCodActividad.Text <> "" And txtCodTiempoImp.Text <> "" And txtNoCupones.Text <> "" And txtMinutosImp.Text <> ""
                                If val = True Then
                                    ' txtNoCupones is converted implicitly to the loop bound. A
                                    ' value of 0 inserts nothing but still reports success.
                                    For index As Integer = 0 To txtNoCupones.Text - 1
                                        ' Improductive rows have no bundle and no pieces (0, 0).
                                        ' They store the improductive concept id and its minutes,
                                        ' and every row shares the chosen activity and process.
                                        IClsManttoTablas.operacion("Insert Into tblCupones (Id_docto, Id_prod, Id_act, Num_bulto, Num_piezas, Total_bult, Total_prod, Cod_barra, Fecha_crea, Id_user, Impreso, Estatus, Tipo_cupon, Id_ConImp, Min_CI, Id_proceso) 
                                                         values (" & ValorNumerico(TxtIdDocto.Text) & ", " & ValorNumerico(TxtIdProd.Text) & ", " _
                                               & ValorNumerico(txtIdActividad.Text) & ", 0, 0, " _
                                               & ValorNumerico(txtTotalBultos.Text) & ", " _
                                               & ValorNumerico(TxtTotalProducir.Text) & ", " _
                                               & cod_barra & ", '" _
                                               & Date.Now.ToString("yyyy-MM-dd") & "', " _
                                               & IdUser & ", 0, 1, " _
                                               & lblIdTipoCupon.Text & ", " _
                                               & ValorNumerico(txtIdTiempoImp.Text) & ", " _
                                               & ValorNumerico(txtMinutosImp.Text) & ", " _
                                               & ValorNumerico(txtIdProceso.Text) & ")")
                                        ' The improductive concept id goes into the audit row as
                                        ' id_conImp. The productive and extraordinary calls pass 0
                                        ' there.
                                        Generar_Bitacora(
                                            TxtIdDocto.Text.Trim,
                                            TxtFolio.Text.Trim,
                                            IdUser,
                                            txtIdActividad.Text,
                                            cod_barra,
                                            lblIdTipoCupon.Text,
                                            "CREACIÓN DE CUPÓN IMPRODUCTIVO",
                                            txtIdProceso.Text, txtIdTiempoImp.Text)
                                        cod_barra += 1
                                    Next
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proceso realizado correctamente", 1)
                                    llenar_grid()
                                Else
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos necesarios para la operación", 4)
                                End If
                            Else
                                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Elige una OP válida", 0)
                            End If
                        Else
                            ' Extraordinary coupons copy the bundle layout of the order's active
                            ' productive coupons. A tipo value outside 1, 2 and 3 reaches no
                            ' branch and shows no message.
                            Dim validaCE As Boolean = lblIdTipoCupon.Text = "3"
                            If validaCE = True Then
                                Dim validaOp As Boolean = lbl_id_docto <> "" And lbl_id_docto <> "NULL"
                                If validaOp = True Then
                                    Dim validaDts = txtCodigoProcesoCE.Text <> "" And txtCodActExt.Text <> ""
                                    If validaDts = True Then
                                        ' DISTINCT on bundle and piece count collapses the
                                        ' per-activity productive rows to one row per bundle,
                                        ' ordered by bundle number. That gives one extraordinary
                                        ' coupon per bundle.
                                        Dim dtsb As DataTable = iClsDevuelveDts.DevuelveDTS("distinct num_bulto, num_piezas", "tblCupones", "where Id_docto = " & ValorNumerico(TxtIdDocto.Text) & " and Tipo_cupon = 1 and Estatus = 1 order by Num_bulto asc").Tables(0)

                                        For index = 0 To dtsb.Rows.Count - 1
                                            ' Each extraordinary row keeps the bundle number and
                                            ' piece count of its productive bundle but uses the
                                            ' extraordinary activity and process from the form.
                                            IClsManttoTablas.operacion("Insert Into tblCupones (Id_docto, Id_prod, Id_act, Num_bulto, Num_piezas, Total_bult, Total_prod, Cod_barra, Fecha_crea, Id_user, Impreso, Estatus, Tipo_cupon, Id_ConImp, Min_CI, Id_proceso) 
                                                        values (" & ValorNumerico(TxtIdDocto.Text) & ", " & ValorNumerico(TxtIdProd.Text) & ", " _
                                                                        & ValorNumerico(txtIdActExt.Text) & ", " _
                                                                        & dtsb.Rows(index)("num_bulto") & ", " _
                                                                        & dtsb.Rows(index)("num_piezas") & ", " _
                                                                        & ValorNumerico(txtTotalBultos.Text) & ", " _
                                                                        & ValorNumerico(TxtTotalProducir.Text) & ", " _
                                                                        & cod_barra & ", '" _
                                                                        & Date.Now.ToString("yyyy-MM-dd") & "', " _
                                                                        & IdUser & ", 0, 1, " _
                                                                        & lblIdTipoCupon.Text & ", 0, 0, " _
                                                                        & ValorNumerico(txtIdProcesoCE.Text) & ")")
                                            Generar_Bitacora(
                                                TxtIdDocto.Text.Trim,
                                                TxtFolio.Text.Trim,
                                                IdUser,
                                                txtIdActExt.Text.Trim,
                                                cod_barra,
                                                lblIdTipoCupon.Text,
                                                "CREACIÓN DE CUPÓN EXTRAORDINARIO",
                                                txtIdProcesoCE.Text, 0)
                                            cod_barra += 1
                                        Next
                                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proceso realizado correctamente", 5)
                                        llenar_grid()
                                    Else
                                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos necesarios para la operación", 1)
                                    End If
                                Else
                                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Elige una OP válida", 4)
                                End If
                            End If
                        End If
                    End If

                    ' Runs after whichever coupon branch ran, even one that only showed an error.
                    ' Grid edits are saved only when the edit check label reads CORRECTO and an
                    ' edit was flagged.
                    If lblEdicion.Text = "CORRECTO" And seEdito = True Then
                        For Each row As DataGridViewRow In DgvCupones.Rows
                            ' Column 3 of the grid holds the piece count and column 6 the bar code
                            ' that identifies the row being updated.
                            IClsManttoTablas.operacion("update tblCupones set Num_piezas=" & ValorNumerico(row.Cells(3).Value) & "WHERE Cod_barra=" & ValorNumerico(row.Cells(6).Value))
                        Next
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Actualización Correcta", 6)
                    Else
                        ' An edit that has not been validated is not written, and the user is
                        ' asked to adjust the quantities first.
                        If seEdito = True And lblEdicion.Text <> "CORRECTO" Then
                            ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Acutalize las cantidades hasta que indique CORRECTO", 3)
                        End If
                    End If
                Else
                    ' A wrong password clears the box and puts focus back in it so it can be typed
                    ' again.
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Proporcione la contraseña correcta", 7)
                    txtPwd.Text = ""
                    txtPwd.Focus()
                End If
            Else
                ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Faltan datos necesarios para la operación", 1)
                limpiar()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one audit row per coupon with today's date. Errors here are shown but not rethrown,
    ''' so the caller's loop goes on with the next coupon.
    ''' </summary>
    Private Sub Generar_Bitacora(
        ByVal id_docto As Integer,
        ByVal folio_docto As String,
        ByVal id_usuario As Integer,
        ByVal id_actividad As Integer,
        ByVal cod_barra As Integer,
        ByVal tipo_cupon As Integer,
        ByVal concepto As String,
        Optional ByVal id_proceso As Integer = 0, Optional ByVal id_conImp As Integer = 0)
        Try
            Dim Fecha As String = Date.Now.ToString("yyyy-MM-dd")
            ' Only the folio has its single quotes doubled before it is put in quotes. The concept
            ' text is inserted between quotes exactly as given.
            IClsManttoTablas.operacion("Insert into tblBitacora_Cupones (id_doc, folio_doc, id_usuario, id_activ, cod_barra, tipo_cupon, concepto, fecha, id_proceso, id_conImp) 
                                        values (" & id_docto & ", '" & Replace(folio_docto, "'", "''") & "', " & id_usuario & ", " & id_actividad & ", " & cod_barra & ", " & tipo_cupon & ", '" & concepto & "', '" & Fecha & "', " & id_proceso & ", " & id_conImp & ")")
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Checks that a value parses as a finite number in invariant culture, then returns the
    ''' original text unchanged for use in SQL. For example, "12.5" passes, while "12,5", "" and
    ''' "NaN" raise a FormatException that the caller's Try shows as a message.
    ''' </summary>
    Private Function ValorNumerico(ByVal valor As Object) As String
        Dim texto As String = Convert.ToString(valor)
        Dim numero As Double
        ' NumberStyles.Float allows surrounding spaces, a sign, a decimal point and an exponent,
        ' but no thousands separators. Because the returned text is not reformatted, " 7 " comes
        ' back with its spaces.
        If Not Double.TryParse(texto, NumberStyles.Float, CultureInfo.InvariantCulture, numero) OrElse Double.IsNaN(numero) OrElse Double.IsInfinity(numero) Then
            Throw New FormatException("Valor numérico no válido: " & texto)
        End If
        Return texto
    End Function
    ''' <summary>
    ''' Resets the form through nuevo, and any error is shown in a message box.
    ''' </summary>
    Private Sub TsbNuevo_Click(sender As System.Object, e As System.EventArgs) Handles TsbNuevo.Click

        Try
            nuevo()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Hovering over the header group calls Mensaje with empty text and code 24.
    ''' </summary>
    Private Sub grbEncabezado_MouseHover(sender As Object, e As System.EventArgs) Handles grbEncabezado.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 24)
    End Sub
End Class
