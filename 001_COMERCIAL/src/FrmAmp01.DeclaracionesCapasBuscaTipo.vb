' Nombres que el código usa y ningún archivo declaraba,
' y los eventos de dgvCapas que no tenían método.
Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form

    ' Métodos de costeo que no admiten insumos (los códigos que rechaza tsbagregar_Click: 1 y 8).
    Private Enum ENUMCUS
        _peps = 1
        _ueps = 8
    End Enum
    Private Enum enuOrigenData As Byte
        SQLSERVER = 0
    End Enum
    Private Enum atBoolean As Byte
        atIntegerCadena = cFND_grdEncima
    End Enum
    Private Enum TiposConfiguracion As Byte
        Orden_Produccion = cFND_grdCentro
    End Enum
    Private Enum TiposSubTabla As Byte
        Encab_Orden_Prod = cFND_muestraMiDT
    End Enum

    Private FGMOSTRARMENU As Boolean = True
    ' Movimientos correctos (1) o no; g_EntradaMP <> 0: entrada de materia prima pendiente.
    Private MovsCorrectos() As Integer = {1}
    Private g_EntradaMP As Integer = 0
    ' Costo de la capa que vuelve al renglón cuando se cancela el selector.
    Private poCostoCapa As Double = 0

    ' Anchos de los paneles flotantes, tomados de los paneles.
    Private ReadOnly Property iWidWndVencida As Integer
        Get
            Return pnlMovCapas.Width
        End Get
    End Property
    Private ReadOnly Property iWidCapa As Integer
        Get
            Return pnlSeries.Width
        End Get
    End Property
    Private ReadOnly Property iWidWndMovim As Integer
        Get
            Return pnlDevLotes.Width
        End Get
    End Property
    Private ReadOnly Property iWidCapaRtr As Integer
        Get
            Return pnlSeries.Width
        End Get
    End Property

    ''' <summary>True cuando el producto tiene sustitutos en sustitucionmulti.</summary>
    Private Function buscarSusti(iIdProd As String) As Boolean
        Return iclsDevuelveDts.DevuelveValor("Max(idprodp)", "sustitucionmulti", "where idprodp=" & Val(iIdProd), "I") <> 0
    End Function

    ''' <summary>Cierra las listas y paneles flotantes de la cuadrícula.</summary>
    Private Sub CerrarListaTodo()
        pnlMovCapas.Visible = False
        pnlSeries.Visible = False
        pnlDevLotes.Visible = False
        btnGrid.Visible = False
    End Sub

    Private Sub QuitaFoco()
        Me.ActiveControl = Nothing
    End Sub

    ''' <summary>Acepta las capas múltiples: cierra el panel y devuelve el menú.</summary>
    Private Sub dAgregaCapasMulti()
        dgvCapaMulti.EndEdit()
        pnlCapasMulti.Visible = False
        grbDetalle.Enabled = True
        tstMenu.Enabled = True
    End Sub

    Private Sub dgvCapas_CellEnter(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapas.CellEnter
        iColum = e.ColumnIndex
        If sTipoCapa = "LOTES" Then
            If e.ColumnIndex = 4 Or e.ColumnIndex = 5 Then ponerdtpicker()
        ElseIf e.ColumnIndex = 2 Then
            ponerdtpicker()
        ElseIf e.ColumnIndex = 24 And sTipoSistema = "LORLEREL I COMERCIAL" Then
            llenarCombo()
            ponerCombo()
        End If
    End Sub

    Private Sub dgvCapas_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles dgvCapas.EditingControlShowing
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    ''' <summary>La cantidad de la capa: numérica, a iDecimal; en entradas por lote, lote nuevo.</summary>
    Private Sub dgvCapas_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles dgvCapas.CellEndEdit
        Dim celda As DataGridViewCell = dgvCapas.Item(e.ColumnIndex, e.RowIndex)
        If sTipoCapa = "LOTES" And sMovimiento = "Entrada" And e.ColumnIndex = 0 And sTipoSistema = "AdminPAQ" Then
            If iclsDevuelveDts.DevuelveValor("cnumerol01", "mgw10025", "WHERE cnumerol01='" & Convert.ToString(celda.Value).Replace("'", "''") & "'", "S").Trim <> "NULL" Then
                MsgBox("El lote ya existe intente con otro nuevo...", vbOKOnly, Nothing)
                celda.Value = ""
            End If
        ElseIf dgvCapas.Columns(e.ColumnIndex).Name = "cantidadCapas" Then
            celda.Value = FormatNumber(Val(Convert.ToString(celda.Value).Replace(",", "")), iDecimal, TriState.False, TriState.UseDefault, TriState.True)
        End If
    End Sub

    ' Posición y carga de la búsqueda de tipos de movimiento (BuscaF3 pos / cargaMiDT).
    Private Const Gcodtipomov As Byte = cFND_grdEncima
    Private Const Gcodtipomov2 As Byte = cFND_noCargaMiDT

    ' Copia de FrmAmp06.buscaTipo.
    Private Sub buscaTipo()
        Try

            Dim tipo As Integer
            Dim conceptos As String

            ' These shared settings are assigned before BuscaF3 runs at the end of the method, so
            ' they must stay ahead of that call.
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
                ' Setting 68 chooses the concept source: the user's own list in tblconceptostk, or
                ' the general filter from ElaboraFiltro.
                If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "I")) Then
                    conceptos = iclsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1003", "S").Trim

                    ' "NULL" means no concepts are configured for the user; it becomes the "0"
                    ' marker tested below.
                    If conceptos = "NULL" Then
                        conceptos = "0"
                    Else

                        ' Turns a comma list into a quoted IN list, e.g. A,B becomes Ccodigoc01 in
                        ' ('A','B').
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

                    ' An empty list is treated like "NULL" here, so an empty IN clause is never
                    ' built.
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
                ' This result has no "NULL" check, so only an exact "0" reaches the fallback
                ' condition below.
                conceptos = ICLSLlenacontrol.ElaboraFiltro("tipo de movimiento", "ID", "'", "")
            End If

            ' "0" means there is no usable concept filter, so the condition falls back to fixed
            ' values instead.
            If conceptos <> "0" Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then

                    ' Every condition ends in "AND ", so whatever uses GCondicion has to append
                    ' another clause.
                    OdbConnection.GCondicion = "WHERE " & conceptos & " AND Ciddocum01 = 33 and CESTATUS=1 AND "

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    OdbConnection.GCondicion = "WHERE " & conceptos & " AND CIDDOCUMENTODE = 33 and CESTATUS=1 AND "

                Else

                    OdbConnection.GCondicion = "WHERE " & conceptos & " AND "

                End If
            Else
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    OdbConnection.GCondicion = "WHERE Ciddocum01 = 0 AND "

                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    OdbConnection.GCondicion = "WHERE CIDDOCUMENTODE = 0 AND "

                Else

                    OdbConnection.GCondicion = "WHERE ID = 17 AND "
                End If
            End If

            ICLSConfiguraControl.BuscaF3(TxtTipo, Gcodtipomov, Gcodtipomov2, Nothing)
            ' An empty code means the search was closed with nothing picked; the date and the
            ' warehouse are then left as they were.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                TxtTipo.Text = FrmGen002_Busquedas.GDescripcion
                serie = FrmGen002_Busquedas.GCodigo
                ' A code of "NULL" is stored as an empty series.
                If serie = "NULL" Then
                    serie = ""
                End If
                ' Short date in the current culture's format.
                TxtFecha.Text = FormatDateTime(Now, DateFormat.ShortDate)
                TxtFecha.Enabled = 1

                tipo = FrmGen002_Busquedas.Gidentificador
                ' With setting 66 on, a concept without a warehouse (0) is only reported and tipo
                ' stays 0. With it off, the first warehouse with an id above 0 is used, ordered by
                ' code only for AdminPAQ.
                If CBool(iclsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ctipodoc=102 and ident=66", "S").Trim) Then
                    If tipo = 0 Then
                        MsgBox("Es forzoso que al concepto seleccionado, se le configure el almacén en el sistema Administrativo...", MsgBoxStyle.Critical)
                    End If
                Else
                    If tipo = 0 Then
                        tipo = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "TOP 1 cidalmacen", "TOP 1 cidalmacen"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10003", "admAlmacenes"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CIDALMACEN>0 ORDER BY ccodigoa01", "where CIDALMACEN>0"), "S")
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including a warehouse value that can't become an Integer, is only shown
            ' to the user. Settings already assigned above stay as they are.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
