' Loads a saved operator capture back into the form. A search dialog picks a folio, and the method
' then reads the capture row, its coupons, the mold's activities and the operator's processes into
' the controls. Shared search fields (GCampo1 to GCampo3, Gtabla, GCondicion) are filled before
' BuscaF3 runs, and the picked values come back through FrmGen002_Busquedas. The coupon query is
' written in one of two SQL dialects, chosen by sTipoSistema. Each coupon becomes a grid row, adds
' its minutes to the total and is passed to calculaValor, and the first coupon decides the status
' label and which buttons stay enabled.
Imports CLAdmPAQ

Partial Public Class FrmGen22
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any failure lands in the Catch and is only shown as a message, which can leave the form
    ''' partly filled. Examples are an empty result where row 0 is read, or a time without a colon.
    ''' </summary>
    Private Sub obtenFolio()
        inicio()
        Try

            ' These are the search fields for the folio lookup: folio, operator name and operator
            ' code, read from the capture joined to its operator.
            GCampo1 = "folio"
            GCampo2 = "nomoper"
            GCampo3 = "codoper"

            Gtabla = "tblcapturaoper inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario"
            GCondicion = "WHERE "

            iclsConfiguraControl.BuscaF3(txtFolio, CamposBusqueda.Tipo_num)


            ' An empty GCodigo means nothing was picked, so the form is left untouched.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                ' Nuevo runs first, so everything below writes over whatever it sets.
                Nuevo()

                ToolStripButton3.Enabled = True
                txtFolio.Text = FrmGen002_Busquedas.GCodigo.Trim
                txtNomOper.Text = FrmGen002_Busquedas.GDescripcion.Trim
                txtCodOper.Text = FrmGen002_Busquedas.Gidentificador.Trim
                ' The folio goes into the SQL as an invariant-culture decimal, so a comma decimal
                ' separator in the user's locale cannot break the WHERE clause. A non-numeric
                ' folio makes CDec throw.
                Dim sFolio As String = CDec(txtFolio.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
                ' Single quotes are doubled because the code is placed between quotes in the WHERE
                ' clauses below, so O'N becomes O''N.
                Dim sCodOper As String = txtCodOper.Text.Replace("'", "''")
                iIdOper = iCLSdevuelveDts.DevuelveValor("idoperario", "tblcapturaoper inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario", "where folio=" + sFolio, "S").trim
                ' Only row 0 of this result is read below, so the folio is taken to identify a
                ' single capture row.
                Dim dtsCap As DataTable = iCLSdevuelveDts.DevuelveDTS("idmolde,idactivida,porceprod,totalpza,fecha,cupones,horajor,fechatra,HORAJORF", "tblcapturaoper", "where folio=" & sFolio, ).Tables(Declaraciones.cntTABLA)
                Dim dtsCupones As DataTable
                ' The AdminPAQ branch uses IIF and allTRIM, and the other branch uses CASE with
                ' LTRIM and RTRIM. Both build Ord_prod as order number plus folio, then '->' and
                ' the document type, with '_' and the series added only when a series exists. For
                ' example, order 12, folio A, type OP and series S give 12A->OP_S.
                If sTipoSistema = "AdminPAQ" Then
                    dtsCupones = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,codactiv,nomactiv,Num_piezas,Num_bulto,Cod_barra,IIF(seriedoc='', allTRIM(STR(PP.orden)) + allTRIM(PP.folio) + '->' + PP.tipodoc,allTRIM(STR(PP.orden)) + allTRIM(PP.folio) + '->' + allTRIM(PP.tipodoc)+'_'+allTRIM(seriedoc)) as Ord_prod,Fecha_crea,minactiv,tblCupones.id,horacap,cancela,Abrevia,tblcapturaoper.ident,tblcapturaoper.fecha,tblcapturaoper.fechatra,PP.orden,MINACTIV,min_ci,jornamin,comidmin,cost_act,minu_act,idmolde",
                                                           "tblcupones inner join admProductos on tblcupones.Id_prod=admProductos.CIDPRODUCTO inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto inner join tblcapturaoper on tblcupones.id=tblcapturaoper.cupones inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario inner join tblEtiqueta on tblCupones.Tipo_cupon=tblEtiqueta.Tipo",
                                                           "where tblcapturaoper.folio=" & sFolio & " and codoper='" & sCodOper & "'").Tables(cntTABLA)
                Else
                    dtsCupones = iCLSdevuelveDts.DevuelveDTS("CCODIGOPRODUCTO,codactiv,nomactiv,Num_piezas,Num_bulto,Cod_barra,CASE WHEN (seriedoc IS NULL or seriedoc='') THEN LTRIM(RTRIM(STR(orden)+pp.folio))+'->'+RTRIM(LTRIM(PP.tipodoc)) ELSE LTRIM(RTRIM(STR(orden)+pp.folio))+'->'+RTRIM(LTRIM(PP.tipodoc))+'_'+RTRIM(LTRIM(seriedoc)) END Ord_prod,Fecha_crea,minactiv,tblCupones.id,horacap,cancela,Abrevia,tblcapturaoper.ident,tblcapturaoper.fecha,tblcapturaoper.fechatra,PP.orden,MINACTIV,min_ci,jornamin,comidmin,cost_act,minu_act,idmolde",
                             "tblcupones inner join admProductos on tblcupones.Id_prod=admProductos.CIDPRODUCTO inner join tblActividades on tblcupones.Id_act=tblActividades.idactivid inner join planea_produccion PP on PP.ident=tblCupones.Id_docto inner join tblcapturaoper on tblcupones.id=tblcapturaoper.cupones inner join tbloperarios on tblcapturaoper.idoperador=tbloperarios.idoperario inner join tblEtiqueta on tblCupones.Tipo_cupon=tblEtiqueta.Tipo",
                             "where tblcapturaoper.folio=" & sFolio & " and codoper='" & sCodOper & "'").Tables(Declaraciones.cntTABLA) 'CORRECIONES CUANDO EL TIPODOC REQUIERE SERIE
                End If
                ' The activity combo offers the distinct activities assigned to the capture's
                ' mold.
                Dim dtsActiv As DataTable = iCLSdevuelveDts.DevuelveDTS("distinct nomactiv,idactivid", "tblasignacion inner join tblActividades on tblasignacion.idactivida=tblActividades.idactivid", "where idmolde=" & dtsCap(0).Item("idmolde")).Tables(Declaraciones.cntTABLA)
                cmbActividad.DataSource = dtsActiv

                ' From here on, the shared search fields point at the moldes table for later
                ' lookups; nothing below in this method reads them.
                GCampo1 = "cve_molde"
                GCampo2 = "nombre"
                GCampo3 = "id_molde"

                Gtabla = "moldes"
                txtCodOpe.Text = iCLSdevuelveDts.DevuelveValor("cve_molde", "moldes", "WHERE id_molde=" & dtsCap(0).Item("idmolde"), "S").Trim
                txtNomOpe.Text = iCLSdevuelveDts.DevuelveValor("nombre", "moldes", "WHERE id_molde=" & dtsCap(0).Item("idmolde"), "S").Trim

                Dim dtsProces As DataTable = iCLSdevuelveDts.DevuelveDTS("nombre,clave", "tbloperarios inner join procesos on tbloperarios.idproces=procesos.id_pross", "where codoper='" & sCodOper & "'").Tables(Declaraciones.cntTABLA)
                cmbProceso.DataSource = dtsProces

                txtPorcenProd.Text = FormatNumber(dtsCap(0).Item("porceprod"), iDecimalesUnidades)

                ' horajor is read as text in HH:MM form. For 08:30, IndexOf(":") is 2, so the hour
                ' is Substring(0, 2) = 8 and the minutes are Substring(3, 2) = 30. A value without
                ' a colon gives IndexOf -1, and Substring throws.
                nudHora.Value = CInt(dtsCap(0).Item("horajor").ToString.Substring(0, dtsCap(0).Item("horajor").ToString.IndexOf(":")))
                nudMin.Value = CInt(dtsCap(0).Item("horajor").ToString.Substring(dtsCap(0).Item("horajor").ToString.IndexOf(":") + 1, 2))
                dudprefi.Text = dtsCap(0).Item("horajorf").ToString.Substring(dtsCap(0).Item("horajorf").ToString.IndexOf(":") + 1, 2)
                ' The end time horajorf is split the same way into hour and minutes.
                nudHoraF.Value = CInt(dtsCap(0).Item("horajorf").ToString.Substring(0, dtsCap(0).Item("horajorf").ToString.IndexOf(":")))
                nudMinF.Value = CInt(dtsCap(0).Item("horajorf").ToString.Substring(dtsCap(0).Item("horajorf").ToString.IndexOf(":") + 1, 2))
                dudPrefF.Text = dtsCap(0).Item("horajorf").ToString.Substring(dtsCap(0).Item("horajorf").ToString.IndexOf(":") + 1, 2)

                dtpFechaLab.Value = dtsCap(0).Item("fechatra")
                dtpfechaMov.Value = dtsCap(0).Item("fecha")

                txtMinJornadas.Text = FormatNumber(dtsCupones(0).Item("jornamin"), iDecimalesUnidades)
                txtMinComida.Text = FormatNumber(dtsCupones(0).Item("comidmin"), iDecimalesUnidades)
                ' Working minutes are the day minutes minus the meal minutes, with the text boxes
                ' converted implicitly; 540 and 60 give 480.
                txtTotalJor.Text = FormatNumber(txtMinJornadas.Text - txtMinComida.Text)

                ' The grid is cleared so rows from a previously loaded folio do not remain, and
                ' row i then matches coupon i.
                dgvAsignacion.Rows.Clear()

                For i As Integer = 0 To dtsCupones.Rows.Count - 1
                    ' Same columns as the capture (txtCodPrin_KeyPress), saved flag "1", and the capture's ident in column 16.
                    dgvAsignacion.Rows.Add(dtsCupones(i).Item("id"), dtsCupones(i).Item("Cod_barra"), dtsCupones(i).Item("CCODIGOPRODUCTO"), dtsCupones(i).Item("nomactiv"), dtsCupones(i).Item("Num_piezas"), dtsCupones(i).Item("Num_bulto"), FormatDateTime(dtsCupones(i).Item("horacap"), DateFormat.ShortTime), dtsCupones(i).Item("codactiv"), "1", dtsCupones(i).Item("abrevia"), dtsCupones(i).Item("min_ci"), FormatDateTime(dtsCupones(i).Item("fecha"), DateFormat.ShortDate), FormatDateTime(dtsCupones(i).Item("fechatra"), DateFormat.ShortDate), dtsCupones(i).Item("cost_act"), dtsCupones(i).Item("minu_act"), dtsCupones(i).Item("orden"), dtsCupones(i).Item("ident"))
                    ' Minutes accumulate on top of whatever txtTotalMin already holds, so it must
                    ' contain a number before the loop.
                    txtTotalMin.Text = FormatNumber(CDbl(txtTotalMin.Text) + dtsCupones(i).Item("minactiv"), DecimalesVolumen)

                    If dtsCupones(i).Item("cancela") Then
                        ' Cancelled coupons are tinted so they stand out among the saved rows.
                        dgvAsignacion.Rows(i).DefaultCellStyle.BackColor = Color.RosyBrown
                    End If

                    ' Coupons whose product code (column 2) is "C.I." count as one piece of their minutes; others as their pieces.
                    If dtsCupones(i).Item("CCODIGOPRODUCTO").ToString.Trim = "C.I." Then
                        calculaValor(1, dtsCupones(i).Item("minu_act"), dtsCupones(i).Item("orden"), dtsCupones(i).Item("codactiv").ToString.Trim)
                    Else
                        calculaValor(dtsCupones(i).Item("Num_piezas"), dtsCupones(i).Item("minu_act"), dtsCupones(i).Item("orden"), dtsCupones(i).Item("codactiv").ToString.Trim)
                    End If
                Next
                ' The summed minutes are kept in dTotalMinCup once every coupon has been added.
                dTotalMinCup = txtTotalMin.Text


                ' The status comes from the first coupon only. A cancelled capture reopens code
                ' entry and blocks saving. Otherwise, idmolde 2 shows Cerrada with saving allowed,
                ' and any other mold shows Activo with both disabled.
                If dtsCupones(0).Item("cancela") Then

                    txtCodPrin.Enabled = True
                    tsbGrabar.Enabled = False
                    lblEstatus.Text = "Cancelado"
                Else

                    If dtsCupones(0).Item("idmolde") = 2 Then
                        txtCodPrin.Enabled = False
                        tsbGrabar.Enabled = True
                        lblEstatus.Text = "Cerrada"
                    Else
                        txtCodPrin.Enabled = False
                        tsbGrabar.Enabled = False
                        lblEstatus.Text = "Activo"
                    End If
                End If

            End If


        Catch ex As Exception
            ' The error is only reported; values already written to the controls stay as they are.
            MessageBox.Show(ex.Message)
        End Try
    End Sub


End Class
