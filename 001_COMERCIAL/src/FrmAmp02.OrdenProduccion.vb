' Lets the user choose a production order by code and shows its status and components. The user
' can type the code and leave the box (Enter acts as Tab), or pick it from the F3 lookup. Codes
' take the form order number plus folio, then "->" and tipodoc, then "_" and serie when a serie
' exists. Both paths parse the code the same way, set lblEstado, and call CargarComponentes, which
' fills dgvComponentes and chains to CargarMezclas. Any edit to the code clears the status and all
' four grids. BbanderaF3 is shared by KeyDown and LostFocus so one F3 selection loads only once.
Imports System.ComponentModel
Imports System.Data

Partial Public Class FrmAmp02
    Inherits System.Windows.Forms.Form

    Private Sub FRMAMP02_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        ' Disposing is True while Dispose is already running, so this skips a second, re-entrant
        ' Dispose when the handle is being destroyed by disposal itself.
        If Not Disposing Then Me.Dispose()
    End Sub

    Private Sub FrmAmp02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblEstado.Text = ""
        ICLSConfiguraControl.InicializaForm(Me, "Sustitución de materia prima")
        ' The message and the lock are applied before RunWorkerAsync, so they are already in place
        ' for the whole time BackgroundWorker1 runs.
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Espere un momento... Proceso activo", TipoMensaje.Advertencia)
        ICLSLlenaControl.BloqueaControl(Me, gBloqueaFormulario)
        BackgroundWorker1.RunWorkerAsync()
    End Sub

    Private Sub tstSalir_Click(sender As Object, e As EventArgs) Handles tstSalir.Click
        ' Empties the grids first: under Mono, disposing a grid with a selected row raises its
        ' SelectionChanged, which would reload the other grids while they are being disposed.
        txtCProduccion.Text = ""
        BackgroundWorker1.Dispose()
        BackgroundWorker2.Dispose()
        Me.Dispose()
        Me.Close()
        Exit Sub

    End Sub

    Private Sub txtCProduccion_KeyDown(sender As Object, e As KeyEventArgs) Handles txtCProduccion.KeyDown
        Dim iKeyCode As Integer = e.KeyCode
        ' F3 sets the flag so the LostFocus raised by the TAB below skips a second lookup;
        ' ConsultaÓrdenesProduccion has already loaded the order. The flag stays 1 until some
        ' other key is pressed.
        If iKeyCode = Keys.F3 Then
            BbanderaF3 = 1
            ConsultaÓrdenesProduccion()
            ' The simulated Tab moves focus away and raises LostFocus, which returns at once
            ' because BbanderaF3 was set just above.
            SendKeys.Send("{TAB}")
            Exit Sub
        Else
            BbanderaF3 = 0
        End If
    End Sub

    Private Sub txtCProduccion_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCProduccion.KeyPress
        ' Turning Enter into Tab means Enter triggers the same LostFocus lookup as leaving the
        ' box.
        If e.KeyChar = ControlChars.Cr Then
            SendKeys.Send("{TAB}")
        End If
    End Sub

    Private Sub txtCProduccion_LostFocus(sender As Object, e As EventArgs) Handles txtCProduccion.LostFocus
        Try
            If BbanderaF3 = 0 Then
                If txtCProduccion.Text <> "" Then
                    txtCProduccion.Text = Trim(txtCProduccion.Text)

                    CargarDatos()
                    Dim Foundnum() As DataRow
                    ' Quotes are doubled because Select takes a filter expression. Only codes
                    ' already in the Codigo column of dtÓrdenesProduccionB are loaded.
                    Foundnum = dtÓrdenesProduccionB.Select("Codigo = '" & Trim(txtCProduccion.Text).Replace("'", "''") & "'")

                    If Foundnum.Any Then
                        CargarComponentes()

                        '20OP-000041
                        Dim aCadena02 As String = ""
                        Dim aCadena03 As String = Nothing
                        Dim aCadena04 As String = Nothing
                        ' This parsing is repeated in ConsultaÓrdenesProduccion and
                        ' CargarComponentes, and all three must split the code the same way: the
                        ' order number is the code's leading digits, whatever letter the folio has.
                        aCadena02 = ClsFuncionesTK.NumeroDeOrden(txtCProduccion.Text) 'numero de orden 
                        ' Example: for text "12A01->OP_B", the part after ">" is "OP_B", so
                        ' tipodoc becomes "OP" and serie "B". For text "12A01->OP", tipodoc is
                        ' "OP" and serie is "".
                        aCadena03 = txtCProduccion.Text.Substring(txtCProduccion.Text.IndexOf(">") + 1)
                        If aCadena03.Contains("_") = True Then
                            aCadena03 = aCadena03.Substring(0, aCadena03.IndexOf("_"))
                            aCadena04 = txtCProduccion.Text.Substring(txtCProduccion.Text.IndexOf("_") + 1)
                        Else
                            aCadena04 = ""
                        End If

                        ' Status key: the Clave of the tblconceptostk concept (ctipodoc 10)
                        ' matching the seguimiento state for this order number, tipodoc and serie.
                        ' If the order part is not numeric, CLng throws and the Catch below shows
                        ' the message.
                        lblEstado.Text = Trim(ICLSDevuelveDts.DevuelveValor("TC.Clave", "tblconceptostk TC inner join seguimiento S on TC.ident = S.estado", " where S.cFolio = " & CLng(aCadena02) & " and TC.ctipodoc = 10 and S.tipodoc='" & TextoSql(aCadena03) & "' and S.serie='" & TextoSql(aCadena04) & "'", "S"))
                    Else

                        ' An unknown code also empties the four grids, so no rows from a previous
                        ' order remain beside the error.
                        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "Registro no encontrado", TipoMensaje.Falla)
                        LimpiarGrid(dgvComponentes)
                        LimpiarGrid(dgvMezclas)
                        LimpiarGrid(dgvMP)
                        LimpiarGrid(dgvMPS)
                    End If
                Else
                    Exit Sub

                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub txtCProduccion_TextChanged(sender As Object, e As EventArgs) Handles txtCProduccion.TextChanged
        ' Runs on every change, including the assignments made in code when exiting and after an
        ' F3 pick. Any new text wipes the old order's status and grids before anything is
        ' reloaded.
        ICLSLlenaControl.Mensaje(lblMensajes, picMensajes, "", TipoMensaje.Informacion)
        lblEstado.Text = ""
        LimpiarGrid(dgvComponentes)
        LimpiarGrid(dgvMezclas)
        LimpiarGrid(dgvMP)
        LimpiarGrid(dgvMPS)
    End Sub

    Private Sub cmdF3Produccion_Click(sender As Object, e As EventArgs) Handles cmdF3Produccion.Click
        ConsultaÓrdenesProduccion()
    End Sub
    Private Sub ConsultaÓrdenesProduccion()
        Try

            Dim iTablaOp As DataTable


            ' The two branches run the same lookup in two SQL dialects. Both build Codigo as
            ' order, folio, "->", tipodoc, plus "_" and serie when a serie exists. Both list only
            ' orders whose seguimiento state is 21 or 22 and that have no parent (PADRE empty or
            ' '0'). The non-AdminPAQ branch also requires bcierrecos = 0 and matches PARTIDA to
            ' folio characters 2 and 3 read as an integer.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iTablaOp = ICLSDevuelveDts.DevuelveDTS("IIF(seriedoc='',ALLTRIM(STR(PP.orden)+ALLTRIM(PP.folio))+'->'+PP.tipodoc,ALLTRIM(STR(PP.orden)+ALLTRIM(PP.folio))+'->'+PP.tipodoc+'_'+seriedoc) AS Codigo,ALLTRIM(M5.ccodigop01) + ' --> '+ ALLTRIM(M5.cnombrep01) AS Descripcion, PP.cnombrep01 AS Identificador",
                                                                    "seguimiento Seg INNER JOIN planea_produccion PP ON (Seg.cfolio = PP.orden and pp.tipodoc=seg.tipodoc and pp.seriedoc=seg.serie) INNER JOIN MGW10005 M5 ON PP.idprodu01 = M5.cidprodu01",
                                                                    " WHERE (Seg.ESTADO = 21 Or Seg.ESTADO = 22) And (Empty(PP.PADRE) Or PP.PADRE ='0') " &
                                                                    "ORDER BY orden, folio", 0).Tables(0)
            Else


                iTablaOp = ICLSDevuelveDts.DevuelveDTS("CASE WHEN (seriedoc='' or seriedoc IS NULL) THEN RTRIM(LTRIM(STR(PP.orden)))+RTRIM(LTRIM(PP.folio))+'->'+PP.tipodoc ELSE RTRIM(LTRIM(STR(PP.orden)))+RTRIM(LTRIM(PP.folio+'->'+PP.tipodoc+'_'+PP.seriedoc)) END  AS Codigo,RTRIM(LTRIM(M5.CCODIGOPRODUCTO))+'-->'+RTRIM(LTRIM(M5.CNOMBREPRODUCTO)) AS Descripcion,PP.cnombrep01 AS Identificador",
                                            "seguimiento Seg INNER JOIN planea_produccion PP ON (Seg.cfolio = PP.orden and pp.tipodoc=seg.tipodoc and pp.seriedoc=seg.serie and  CAST(substring(pp.folio,2,2) as int)=seg.PARTIDA) INNER JOIN admproductos M5 ON PP.idprodu01 = M5.cidproducto",
                                            "WHERE (Seg.ESTADO = 21 OR Seg.ESTADO = 22) AND (PP.PADRE IS NULL OR PP.PADRE='0') and bcierrecos=0 " &
                                            "ORDER BY orden, folio", 0).Tables(0)
            End If

            If iTablaOp.Rows.Count > 0 Then
                ' The lookup form shows iTablaOp; the chosen code is then read back from its
                ' GCodigo property. If that code is empty, nothing is loaded.
                ICLSConfiguraControl.BuscaF3(Me.txtCProduccion, 0, 0, iTablaOp)
                ' This assignment fires TextChanged, which clears the grids before
                ' CargarComponentes refills them.
                txtCProduccion.Text = Trim(My.Forms.FrmGen002_Busquedas.GCodigo)

                If txtCProduccion.Text <> "" Then
                    CargarComponentes()
                    Dim aCadena01 As String = ""
                    Dim aCadena02 As String = Nothing
                    Dim aCadena03 As String = Nothing

                    aCadena01 = ClsFuncionesTK.NumeroDeOrden(txtCProduccion.Text) 'numero de orden 
                    aCadena02 = txtCProduccion.Text.Substring(txtCProduccion.Text.IndexOf(">") + 1)
                    If aCadena02.Contains("_") = True Then
                        aCadena02 = aCadena02.Substring(0, aCadena02.IndexOf("_"))
                        aCadena03 = txtCProduccion.Text.Substring(txtCProduccion.Text.IndexOf("_") + 1)
                    Else
                        aCadena03 = ""
                    End If

                    lblEstado.Text = Trim(ICLSDevuelveDts.DevuelveValor("TC.Clave", "tblconceptostk TC inner join seguimiento S on TC.ident = S.estado", " where S.cFolio = " & CLng(aCadena01) & " and TC.ctipodoc = 10 and S.tipodoc='" & TextoSql(aCadena02) & "' and S.serie='" & TextoSql(aCadena03) & "'", "S"))

                End If
            Else
                MsgBox("No existen órdenes abiertas", vbExclamation + vbOKOnly, "LORLEREL i Producción")
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the value stays inside a SQL string literal, and turns Nothing
    ''' into "". Example: "O'B" becomes "O''B".
    ''' </summary>
    Private Shared Function TextoSql(valor As String) As String
        If valor Is Nothing Then Return ""
        Return valor.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Splits the code into order number, folio, tipodoc and serie. It then loads the
    ''' PLANEA_PRODUCCION rows of that order with sufijo &gt;= 1 and seccion = 1, each joined to its
    ''' product code and name.
    ''' </summary>
    Private Sub CargarComponentes()
        '20OP-000041
        Dim aCadena01 As String = ""
        Dim aCadena02 As String = ""
        Dim aCadena03 As String = Nothing
        Dim aCadena04 As String = Nothing

        aCadena01 = ClsFuncionesTK.NumeroDeOrden(txtCProduccion.Text) 'numero de orden
        ' The folio is what lies between the order number and "->".
        aCadena02 = txtCProduccion.Text.Substring(aCadena01.Length, txtCProduccion.Text.IndexOf("->") - aCadena01.Length)
        aCadena03 = txtCProduccion.Text.Substring(txtCProduccion.Text.IndexOf(">") + 1)
        If aCadena03.Contains("_") = True Then
            aCadena03 = aCadena03.Substring(0, aCadena03.IndexOf("_"))
            aCadena04 = txtCProduccion.Text.Substring(txtCProduccion.Text.IndexOf("_") + 1)
        Else
            aCadena04 = ""
        End If

        ' datCargados stays 0 while loading and becomes 1 only if the whole Try finishes; after an
        ' exception it remains 0.
        datCargados = 0
        Try
            Dim iTabla As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iTabla = ICLSDevuelveDts.DevuelveDTS("CCODIGOP01 as codigoc,M5.CNOMBREP01 as nombrec,ORDEN,FOLIO,CODIGO,PP.IDPRODU01,PP.IDPRODU01b,PP.seriedoc", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "WHERE orden=" & CLng(aCadena01) & " AND folio='" & TextoSql(aCadena02.Trim) & "' and tipodoc='" & TextoSql(aCadena03) & "' and seriedoc='" & TextoSql(aCadena04) & "' AND sufijo>=1 AND seccion=1 ORDER BY CCODIGOP01", 1).Tables(0)
            Else
                iTabla = ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO as codigoc,M5.CNOMBREPRODUCTO as nombrec,ORDEN,FOLIO,CODIGO,PP.IDPRODU01,PP.IDPRODU01B,PP.SERIEDOC", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE orden=" & CLng(aCadena01) & " AND folio='" & TextoSql(aCadena02.Trim) & "' and tipodoc='" & TextoSql(aCadena03) & "' and seriedoc='" & TextoSql(aCadena04) & "' AND sufijo>=1 AND seccion=1 ORDER BY M5.CCODIGOPRODUCTO", 0).Tables(0)
            End If
            dgvComponentes.DataSource = iTabla

            If dgvComponentes.Rows.Count > 0 Then
                ' These columns are hidden by name rather than removed, so they stay in the bound
                ' table for later use. Column lookup ignores case, which is why "IDPRODU01B" also
                ' matches the AdminPAQ alias IDPRODU01b.
                dgvComponentes.Columns("ORDEN").Visible = False
                dgvComponentes.Columns("FOLIO").Visible = False
                dgvComponentes.Columns("CODIGO").Visible = False
                dgvComponentes.Columns("IDPRODU01").Visible = False
                dgvComponentes.Columns("IDPRODU01B").Visible = False
                dgvComponentes.Columns("SERIEDOC").Visible = False

                ICLSLlenaControl.TrimDataGridView(dgvComponentes)
                ' Mixtures load only when the order has components. With none, the three dependent
                ' grids are emptied instead, so none of them keeps rows from the previous order.
                CargarMezclas()
            Else
                LimpiarGrid(dgvMezclas)
                LimpiarGrid(dgvMP)
                LimpiarGrid(dgvMPS)
            End If
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
