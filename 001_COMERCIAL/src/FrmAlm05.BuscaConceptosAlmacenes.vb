' Lets the user pick entry and exit concepts and warehouses through a shared search dialog. Each
' picker first writes the table, columns and WHERE prefix into shared OdbConnection fields,
' choosing AdminPAQ or other column names by OdbConnection.sTipoSistema, then calls
' IClsConfiguraControl.BuscaF3, which must come after those fields are set. The choice is read
' back from FrmGen002_Busquedas into the form's textboxes and the sCodConE/sCodConS,
' idAlmacenE/idAlmacenS and sCodAlmE/sCodAlmS fields. Button handlers pass "Entrada" or "Salida"
' to select which side is filled.
Partial Public Class FrmAlm05
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the concept filter one of two ways. If configuration row ident=68 is enabled, the
    ''' user's code list comes from tblconceptostk (ctipodoc 1002 for entry, 1003 for exit).
    ''' Otherwise ElaboraFiltro builds it. Entry concepts are limited to document 32 and exit
    ''' concepts to 33.
    ''' </summary>
    Private Sub buscaTipo(ByRef sMovimiento As String, cControlTxt As TextBox)
        Dim sT As String
        Dim bValor As Boolean
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            OdbConnection.GCampo1 = "Ccodigoc01"
            OdbConnection.GCampo2 = "Cnombrec01"
            OdbConnection.Gtabla = "Mgw10006"
            OdbConnection.GCampo3 = "CIDALMASUM"
        Else
            OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
            OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
            OdbConnection.Gtabla = "admConceptos"
            OdbConnection.GCampo3 = "CIDALMASUM"
        End If
        ' The trimmed text is converted implicitly to Boolean, so it must read as "True", "False"
        ' or a number, or the conversion throws.
        bValor = iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "S").Trim
        If sMovimiento = "Entrada" Then
            If bValor Then
                sT = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & FrmPrincipal.Susuario & " and ctipodoc=1002", "S").Trim
                If sT <> "NULL" Then
                    ' Turns a comma list into an IN list: "C1,C2" becomes "C1','C2", then
                    ' "Ccodigoc01 in ('C1','C2')" on the next line.
                    sT = sT.Replace(",", "','")
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sT = "Ccodigoc01 in ('" & sT & "')"
                        OdbConnection.GCondicion = "WHERE " & sT & " AND Ciddocum01 = 32 AND "
                    Else
                        sT = "CCODIGOCONCEPTO in ('" & sT & "')"
                        OdbConnection.GCondicion = "WHERE " & sT & " AND CIDDOCUMENTODE = 32 AND "
                    End If
                Else
                    ' A "NULL" code list drops the code filter and uses document id 0 instead of
                    ' 32.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 AND "
                    End If
                End If
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sT = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "Ccodigoc01", "'", "")
                    OdbConnection.GCondicion = "WHERE " & sT & " AND Ciddocum01 = 32 AND "
                Else
                    sT = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "CCODIGOCONCEPTO", "'", "")
                    ' A "0" from ElaboraFiltro means no per-user concept permissions; only this
                    ' branch checks it. Returning here skips the search and the focus change,
                    ' though the OdbConnection fields above stay set.
                    If sT = "0" Then
                        MsgBox("Debes de configurar los permisos de asignación de usuarios por concepto, en el apartado configuración general", MsgBoxStyle.Exclamation)
                        Return
                    End If
                    OdbConnection.GCondicion = "WHERE " & sT & " AND CIDDOCUMENTODE = 32 AND "
                End If
            End If
        Else
            If bValor Then
                sT = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "WHERE ident=" & FrmPrincipal.Susuario & " and ctipodoc=1003", "S").Trim
                If sT <> "NULL" Then
                    sT = sT.Replace(",", "','")
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        sT = "Ccodigoc01 in ('" & sT & "')"
                        OdbConnection.GCondicion = "WHERE " & sT & " AND Ciddocum01 = 33 AND "
                    Else
                        sT = "CCODIGOCONCEPTO in ('" & sT & "')"
                        OdbConnection.GCondicion = "WHERE " & sT & " AND CIDDOCUMENTODE = 33 AND "
                    End If
                Else
                    ' Same "NULL" handling as the entry side, using document id 0 instead of 33.
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 AND "
                    Else
                        OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 AND "
                    End If
                End If
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    sT = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "Ccodigoc01", "'", "")
                    OdbConnection.GCondicion = "WHERE " & sT & " AND Ciddocum01 = 33 AND "
                Else
                    sT = ICLSLlenacontrol.ElaboraFiltro(FrmPrincipal.Susuario, "CCODIGOCONCEPTO", "'", "")
                    If sT = "0" Then
                        MsgBox("Debes de configurar los permisos de asignación de usuarios por concepto, en el apartado configuración general", MsgBoxStyle.Exclamation)
                        Return
                    End If
                    OdbConnection.GCondicion = "WHERE " & sT & " AND CIDDOCUMENTODE = 33 AND "
                End If
            End If
        End If
        ' An empty GCodigo afterwards means nothing was chosen, so the previous concept text and
        ' code are kept.
        IClsConfiguraControl.BuscaF3(cControlTxt, 117, 102, Nothing)
        If FrmGen002_Busquedas.GCodigo <> "" Then
            If sMovimiento = "Entrada" Then
                ' Writes to the entry and exit textboxes by name rather than through cControlTxt.
                txtConcepEnt.Text = FrmGen002_Busquedas.GDescripcion
                sCodConE = FrmGen002_Busquedas.GCodigo
            Else
                txtConcepSal.Text = FrmGen002_Busquedas.GDescripcion
                sCodConS = FrmGen002_Busquedas.GCodigo
            End If
        End If
        ' Runs whether or not a concept was picked.
        Me.CmbOrdPro.Focus()
    End Sub
    ''' <summary>
    ''' Opens the entry-concept search.
    ''' </summary>
    Private Sub btnComponente_Click(sender As System.Object, e As System.EventArgs) Handles btnComponente.Click
        Dim sMovimiento As String = "Entrada"
        buscaTipo(sMovimiento, Me.txtConcepEnt)
    End Sub
    ''' <summary>
    ''' Opens the exit-concept search.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim sMovimiento As String = "Salida"
        buscaTipo(sMovimiento, Me.txtConcepSal)
    End Sub
    ''' <summary>
    ''' Opens the entry-warehouse search.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click
        Dim S As String = "Entrada"
        buscaAlmacen(S, txtAlmEnt)
    End Sub
    ''' <summary>
    ''' Same pattern as buscaTipo for warehouses, excluding warehouse id 0 (AdminPAQ uses &lt;&gt;0,
    ''' the other system &gt;0). Any exception, including a failed CInt, is shown in a message box
    ''' instead of propagating.
    ''' </summary>
    Private Sub buscaAlmacen(ByRef sMovimiento As String, ByRef cControlTxt As TextBox)
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigoa01"
                OdbConnection.GCampo2 = "Cnombrea01"
                OdbConnection.GCampo3 = "Cidalmacen"
                OdbConnection.Gtabla = "Mgw10003"
                OdbConnection.GCondicion = "WHERE Cidalmacen<>0 and "
            Else
                OdbConnection.GCampo1 = "CCODIGOALMACEN"
                OdbConnection.GCampo2 = "CNOMBREALMACEN"
                OdbConnection.GCampo3 = "CIDALMACEN"
                OdbConnection.Gtabla = "admAlmacenes"
                OdbConnection.GCondicion = "WHERE CIDALMACEN>0 and "
            End If

            IClsConfiguraControl.BuscaF3(cControlTxt, 119, 102, Nothing)
            If FrmGen002_Busquedas.GCodigo <> "" Then
                If sMovimiento = "Entrada" Then
                    txtAlmEnt.Text = FrmGen002_Busquedas.GDescripcion
                    ' The textbox is updated before this conversion, so a non-numeric
                    ' Gidentificador leaves new text with the old id and code.
                    idAlmacenE = CInt(FrmGen002_Busquedas.Gidentificador)
                    sCodAlmE = FrmGen002_Busquedas.GCodigo
                Else
                    txtAlmSal.Text = FrmGen002_Busquedas.GDescripcion
                    idAlmacenS = CInt(FrmGen002_Busquedas.Gidentificador)
                    sCodAlmS = FrmGen002_Busquedas.GCodigo
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Opens the exit-warehouse search.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Dim S As String = "Salida"
        buscaAlmacen(S, txtAlmSal)
    End Sub


End Class
