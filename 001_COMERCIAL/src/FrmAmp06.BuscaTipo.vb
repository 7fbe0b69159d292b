' Lets the user pick a movement concept through a lookup search, then fills the type box, the date
' and the warehouse combo from that pick. buscaTipo first writes shared OdbConnection fields (two
' column names, a table, a third field and a WHERE prefix) chosen by the system type, and only
' then calls BuscaF3. The choice is read back afterwards from the shared GCodigo, GDescripcion and
' Gidentificador of FrmGen002_Busquedas.
Partial Public Class FrmAmp06
    Inherits System.Windows.Forms.Form

    Private Sub FrmAmp06_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ICLSConfiguraControl.InicializaForm(Me, "Consolidados de consumo")
        ' Only warehouses with CIDALMACEN above zero are listed, and the first table of the
        ' returned set becomes the combo's data source.
        cmbAlmacenes.DataSource = iclsDevuelveDts.DevuelveDTS("CIDALMACEN,CNOMBREALMACEN", "admAlmacenes", "where CIDALMACEN>0", 0).Tables(0)
        grdCantidadC.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        GrdDisponibleC.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
        GrdSaldoC.HeaderCell.Style.Alignment = DataGridViewContentAlignment.MiddleCenter
    End Sub
    Private Sub btnMovimiento_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMovimiento.Click
        buscaTipo()
    End Sub
    Private Sub buscaTipo()
        Try

            Dim tipo As Integer
            Dim conceptos As String

            ' Any unrecognised system type falls through to the view-based columns, where the
            ' third field is the literal text 0.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                OdbConnection.GCampo1 = "Ccodigoc01"
                OdbConnection.GCampo2 = "Cnombrec01"
                OdbConnection.Gtabla = "Mgw10006"
                OdbConnection.GCampo3 = "CIDALMASUM"
            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                OdbConnection.GCampo1 = "CCODIGOCONCEPTO"
                OdbConnection.GCampo2 = "CNOMBRECONCEPTO"
                OdbConnection.Gtabla = "admConceptos"
                OdbConnection.GCampo3 = "CIDALMASUM"
            Else
                OdbConnection.GCampo1 = "ID"
                OdbConnection.GCampo2 = "Value"
                OdbConnection.Gtabla = "vwcboDocumentType"
                OdbConnection.GCampo3 = "0"
            End If

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' When the configuration row with ident 68 and ctipodoc 102 is true, the allowed
                ' concepts are the codes stored for the current user; otherwise the user builds a
                ' filter interactively.
                If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I")) Then
                    conceptos = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1003", "S").Trim

                    ' The text NULL becomes 0, the marker used below for no concept filter.
                    If conceptos = "NULL" Then
                        conceptos = "0"
                    Else

                        ' Turns a comma list into a quoted SQL IN clause, e.g. A1,B2 becomes
                        ' Ccodigoc01 in ('A1','B2').
                        conceptos = conceptos.Replace(",", "','")
                        conceptos = "Ccodigoc01 in ('" & conceptos & "')"
                    End If
                Else
                    conceptos = ICLSLlenacontrol.ElaboraFiltro("Tabla Conceptos", "Ccodigoc01", "'", "")
                    If conceptos = "NULL" Then
                        conceptos = "0"
                    End If

                End If

            ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I")) Then
                    conceptos = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1003", "S").Trim

                    ' Here an empty stored list is also treated as no filter.
                    If conceptos = "NULL" Or conceptos = "" Then
                        conceptos = "0"
                    Else

                        conceptos = conceptos.Replace(",", "','")
                        conceptos = "CCODIGOCONCEPTO in ('" & conceptos & "')"
                    End If

                Else
                    conceptos = ICLSLlenacontrol.ElaboraFiltro("Tabla Conceptos", "CCODIGOCONCEPTO", "'", "")
                    If conceptos = "NULL" Then
                        conceptos = "0"
                    End If
                End If
            Else
                conceptos = ICLSLlenacontrol.ElaboraFiltro("tipo de movimiento", "ID", "'", "")
            End If

            ' A real filter is combined with document type 33 and CESTATUS=1. Each condition ends
            ' with an open AND, so whatever uses GCondicion has to append one more condition.
            If conceptos <> "0" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    OdbConnection.GCondicion = "WHERE " & conceptos & " AND Ciddocum01 = 33 and CESTATUS=1 AND "

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    OdbConnection.GCondicion = "WHERE " & conceptos & " AND CIDDOCUMENTODE = 33 and CESTATUS=1 AND "

                Else

                    OdbConnection.GCondicion = "WHERE " & conceptos & " AND "

                End If
            Else
                ' With no filter, the lookup is limited to document type 0, or to ID 17 for the
                ' view.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 AND "

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 AND "

                Else

                    OdbConnection.GCondicion = "WHERE ID = 17 AND "
                End If
            End If

            ICLSConfiguraControl.BuscaF3(TxtTipo, Gcodtipomov, Gcodtipomov2, Nothing)
            ' An empty GCodigo means nothing was chosen, and the form is left unchanged.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                TxtTipo.Text = FrmGen002_Busquedas.GDescripcion
                serie = FrmGen002_Busquedas.GCodigo
                ' A returned code of NULL is stored as an empty serie.
                If serie = "NULL" Then
                    serie = ""
                End If
                TxtFecha.Text = FormatDateTime(Now, DateFormat.ShortDate)
                TxtFecha.Enabled = 1

                tipo = FrmGen002_Busquedas.Gidentificador
                ' When setting 66 is true, a concept with no warehouse (tipo 0) only shows a
                ' warning and the combo keeps its value. Otherwise the first positive warehouse ID
                ' is used instead.
                If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=102 and ident=66", "S").Trim) Then
                    If tipo = 0 Then
                        MsgBox("Es forzoso que al concepto seleccionado, se le configure el almacén en el sistema Administrativo...", MsgBoxStyle.Critical)
                    End If
                Else
                    If tipo = 0 Then
                        ' Both branches select TOP 1 cidalmacen; only the table and the filter
                        ' differ, and only the first system type orders by warehouse code.
                        tipo = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "TOP 1 cidalmacen", "TOP 1 cidalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admAlmacenes"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CIDALMACEN>0 ORDER BY ccodigoa01", "where CIDALMACEN>0"), "S")
                    End If
                End If
                If tipo <> 0 Then cmbAlmacenes.SelectedValue = tipo
            End If
        Catch ex As Exception
            ' Any failure, including a lookup or a conversion error, is only shown as a message,
            ' and fields assigned before it stay set.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
