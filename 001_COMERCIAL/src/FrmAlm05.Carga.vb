' Prepares the form when it loads: configuration flags decide which controls are enabled and
' checked, the default concept with id 2 is shown, and the user's stored entry and exit pairs are
' loaded into the text boxes and the shared code fields. bChecaExis, sIdConcep, sCodConE,
' sCodAlmE, idAlmacenE, sCodConS and sCodAlmS are set here and read later by the search and
' stock-check handlers. The background worker starts only after all of these are set, and its
' DoWork handler calls llenarTablas.
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs on the worker's thread once RunWorkerAsync is called at the end of the load.
    ''' </summary>
    Private Sub bkwMovAlmacen_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bkwMovAlmacen.DoWork
        llenarTablas()
    End Sub

    Private Sub FrmAlm05_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            'chkPlanea variable que tendra como valor la activa o desactiva dependiendo el valor de la tabla configuracionSTK
            chkPlanea.Enabled = Not CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim)
            Dim bMPlanea As Boolean = CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim)
            chkPlanea.Checked = bMPlanea

            IClsConfiguraControl.InicializaForm(Me, "Movimientos en automático")
            ' The wait message goes up before the many lookups below, so it is visible while they
            ' run.
            ICLSLlenacontrol.Mensaje(LblInfo, picMsg, "Espere un momento... proceso activo", 1) 'Mensaje de llenando Tablas

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' CByte throws on a non-numeric parameter value, and the Catch then skips the rest
                ' of the load, including starting the worker.
                bChecaExis = CByte(iclsDevuelveDts.DevuelveValor("CBANOBLI01", "MGW10000", "", "S"))

                Me.txtCodConcep.Text = iclsDevuelveDts.DevuelveValor("ccodigoc01", "mgw10006", "WHERE cidconce01=2", "S").Trim()
                Me.txtDesConcep.Text = iclsDevuelveDts.DevuelveValor("cnombrec01", "mgw10006", "WHERE cidconce01=2", "S").Trim()
                sIdConcep = iclsDevuelveDts.DevuelveValor("cidconce01", "mgw10006", "WHERE cidconce01=2", "S").Trim()

            Else
                bChecaExis = CByte(iclsDevuelveDts.DevuelveValor("CBANOBLIGATORIOEXISTENCIA", "admParametros", "", "S"))

                Me.txtCodConcep.Text = iclsDevuelveDts.DevuelveValor("CCODIGOCONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim()
                Me.txtDesConcep.Text = iclsDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim()
                sIdConcep = iclsDevuelveDts.DevuelveValor("CIDCONCEPTODOCUMENTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", "S").Trim()
            End If
            'validar si se deja libre o no la fecha
            'Validar: si se va dejar libre la fecha del movimiento
            Dim bFechLibr As Boolean = CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=46 and ctipodoc=101", "S").Trim)
            ' Flag 46 decides whether the movement date may be edited.
            dtpfechaMov.Enabled = bFechLibr

            ' bChecaExis = 1 takes flags 43 and 81/105 as they are; any other value takes flags 44
            ' and 81/106 inverted.
            If bChecaExis = 1 Then
                tsbExisten.Enabled = CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=43 and ctipodoc=103", "S").Trim)
                tsbGenera.Enabled = CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=81 and ctipodoc=105", "S").Trim)
            Else
                tsbExisten.Enabled = Not CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=44 AND ctipodoc=102", "S").Trim)
                tsbGenera.Enabled = Not CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "WHERE ident=81 AND ctipodoc=106", "S").Trim)
            End If


            'paso inicial obtener el concepto y almacen destino del usuario
            Dim sConceptoAlmacDestE As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & FrmPrincipal.Susuario & " and ctipodoc=1005", "S").Trim
            ' The stored value is read as "concept,warehouse" and split at the first comma; for
            ' example, "C1,A2" gives concept C1 and warehouse A2. "NULL" means no stored pair, so
            ' only the boxes are blanked. A value without a comma makes Substring throw, the Catch
            ' shows the message and the worker is not started.
            If sConceptoAlmacDestE = "NULL" Then
                Me.txtConcepEnt.Text = "" : Me.txtAlmEnt.Text = ""
            Else
                'obtener la descripcion del concepto Destino
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Me.txtConcepEnt.Text = iclsDevuelveDts.DevuelveValor("CNOMBREC01", "mgw10006", "WHERE CCODIGOC01='" & sConceptoAlmacDestE.Substring(0, sConceptoAlmacDestE.IndexOf(",")) & "'", "S").Trim
                    Me.txtAlmEnt.Text = iclsDevuelveDts.DevuelveValor("CNOMBREA01", "mgw10003", "WHERE CCODIGOA01='" & sConceptoAlmacDestE.Substring(sConceptoAlmacDestE.IndexOf(",") + 1) & "'", "S").Trim
                Else
                    Me.txtConcepEnt.Text = iclsDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "where CCODIGOCONCEPTO='" & sConceptoAlmacDestE.Substring(0, sConceptoAlmacDestE.IndexOf(",")) & "'", "S").Trim
                    Me.txtAlmEnt.Text = iclsDevuelveDts.DevuelveValor("CNOMBREALMACEN", "admAlmacenes", "where CCODIGOALMACEN='" & sConceptoAlmacDestE.Substring(sConceptoAlmacDestE.IndexOf(",") + 1) & "'", "S").Trim
                    ' Only this layout sets idAlmacenE here. When several rows match, the last one
                    ' is kept, and when none matches, idAlmacenE keeps its earlier value.
                    For Each almacen As DataRow In ClsFuncionesTK.ConsultaParametros("SELECT CIDALMACEN FROM admAlmacenes WHERE CCODIGOALMACEN = @p0", sConceptoAlmacDestE.Substring(sConceptoAlmacDestE.IndexOf(",") + 1)).Rows
                        idAlmacenE = CInt(almacen(0))
                    Next
                End If
                ' The codes come straight from the stored pair, even when the description lookups
                ' above found nothing.
                sCodConE = sConceptoAlmacDestE.Substring(0, sConceptoAlmacDestE.IndexOf(","))
                sCodAlmE = sConceptoAlmacDestE.Substring(sConceptoAlmacDestE.IndexOf(",") + 1)
                'checar si los valores son null;
                If Me.txtConcepEnt.Text = "NULL" Then Me.txtConcepEnt.Text = ""
                If Me.txtAlmEnt.Text = "NULL" Then Me.txtAlmEnt.Text = ""
            End If

            'obtener el concepto y almacen de salida del usuario
            Dim sConceptoAlmacSaleS As String = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & FrmPrincipal.Susuario & " and ctipodoc=1006", "S").Trim
            ' Same "concept,warehouse" split as the entry pair. Here no warehouse id is looked up,
            ' so idAlmacenS stays as it was until a warehouse is picked.
            If sConceptoAlmacSaleS = "NULL" Then
                Me.txtConcepSal.Text = "" : Me.txtAlmSal.Text = ""
            Else
                'obtener la descripcion del concepto de salida
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    Me.txtConcepSal.Text = iclsDevuelveDts.DevuelveValor("CNOMBREC01", "mgw10006", "WHERE CCODIGOC01='" & sConceptoAlmacSaleS.Substring(0, sConceptoAlmacSaleS.IndexOf(",")) & "'", "S").Trim
                    Me.txtAlmSal.Text = iclsDevuelveDts.DevuelveValor("CNOMBREA01", "mgw10003", "WHERE CCODIGOA01='" & sConceptoAlmacSaleS.Substring(sConceptoAlmacSaleS.IndexOf(",") + 1) & "'", "S").Trim
                Else
                    Me.txtConcepSal.Text = iclsDevuelveDts.DevuelveValor("CNOMBRECONCEPTO", "admConceptos", "where CCODIGOCONCEPTO='" & sConceptoAlmacSaleS.Substring(0, sConceptoAlmacSaleS.IndexOf(",")) & "'", "S").Trim
                    Me.txtAlmSal.Text = iclsDevuelveDts.DevuelveValor("CNOMBREALMACEN", "admAlmacenes", "where CCODIGOALMACEN='" & sConceptoAlmacSaleS.Substring(sConceptoAlmacSaleS.IndexOf(",") + 1) & "'", "S").Trim
                End If
                sCodConS = sConceptoAlmacSaleS.Substring(0, sConceptoAlmacSaleS.IndexOf(","))
                sCodAlmS = sConceptoAlmacSaleS.Substring(sConceptoAlmacSaleS.IndexOf(",") + 1)
                If Me.txtConcepSal.Text = "NULL" Then Me.txtConcepSal.Text = ""
                If Me.txtAlmSal.Text = "NULL" Then Me.txtAlmSal.Text = ""
            End If

            ' Comes last so the worker sees every field set above. An exception anywhere earlier
            ' in the load skips it.
            bkwMovAlmacen.RunWorkerAsync()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
