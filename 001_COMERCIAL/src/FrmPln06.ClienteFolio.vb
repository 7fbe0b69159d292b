' Fills the client code, name and RFC boxes from a client ID kept in configuration, computes the
' next production order folio, lets the user pick an existing order through a shared search form,
' and saves the order grid. Each query branches on OdbConnection.sTipoSistema to choose AdminPAQ
' tables, admClientes, or the org business entity tables. Column aliases give every branch the
' same column names for later code. The folio search writes its fields, table and condition into
' OdbConnection's shared G members before opening, then reads the choice back from
' FrmGen002_Busquedas.GCodigo. Saving and folio selection both end by calling despliegaOrden with
' the numeric folio.
Partial Public Class FrmPln06
    Inherits System.Windows.Forms.Form

#Region "Declaraciones"

#End Region

#Region "Funciones y Procedimientos Propios"
    Private Sub clienteStock()
        Try
            ' The client ID comes as text from the configuration row with ctipodoc 101 and ident
            ' 25, and is concatenated directly into each WHERE clause below.
            Dim cid_cliente As String = iClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ctipodoc=101 and ident=25", "S").Trim

            ' This is a text comparison, not a numeric one: a value such as "25" sorts after "0"
            ' and continues, while "0" itself skips the lookup and leaves the boxes unchanged.
            If cid_cliente > "0" Then
                Dim dtsCliente As DataTable
                ' Every branch aliases its columns to ccodigoc01, crazonso01 and crfc so the loop
                ' below reads the same names whatever the system.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtsCliente = iClsDevuelveDts.DevuelveDTS("ccodigoc01,crazonso01,crfc",
                                                              "mgw10002",
                                                              "WHERE cidclien01=" & cid_cliente,
                                                              3).Tables(0)
                ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                    dtsCliente = iClsDevuelveDts.DevuelveDTS("" & _
                    "CCODIGOCLIENTE as ccodigoc01," & _
                    "CRAZONSOCIAL as crazonso01," & _
                    "CRFC",
                              "admClientes",
                              "WHERE CIDCLIENTEPROVEEDOR=" & cid_cliente,
                              3).Tables(0)
                Else
                    ' The third system joins customer, business entity and identification key,
                    ' keeping only non-owned entities of the current company whose blacklist
                    ' status is not 3.
                    dtsCliente = iClsDevuelveDts.DevuelveDTS("" & _
                    "be.BusinessEntityKey as ccodigoc01," & _
                    "be.OfficialName as crazonso01," & _
                    "ik.IdentificationValue as CRFC",
                              "orgCustomer c " & _
                              "inner join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID" & _
                              " inner join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID",
                              "WHERE be.IsOwned = 0 and isnull(c.BlackListStatusID, 0) <> 3 and c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and c.CustomerID =" & cid_cliente,
                              3).Tables(0)
                End If

                ' If several rows match, the last one wins because each pass overwrites the boxes;
                ' with no rows the boxes keep their previous values.
                For Each row As DataRow In dtsCliente.Rows
                    TxtCodigo.Text = row("ccodigoc01").ToString.Trim
                    TxtNombre.Text = row("crazonso01").ToString.Trim
                    TxtRfc.Text = row("crfc").ToString.Trim
                Next
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The next folio for concept 'OP' is one above the current maximum; for example a MAX of "41"
    ''' gives 42.
    ''' </summary>
    Private Function dSiguienteFolio() As Double
        Dim siguiente As String
        Dim resultado As Double
        Try
            siguiente = iClsDevuelveDts.DevuelveValor("MAX(folio)", "transacciodocto", "WHERE concep='OP'", "S").Trim
            ' With no 'OP' documents the maximum comes back as "NULL" or empty, so numbering
            ' starts at 1.
            If siguiente = "NULL" Or siguiente = "" Then resultado = 1 Else resultado = CInt(siguiente) + 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        ' If the query throws, the message is shown and resultado is returned as 0.
        Return resultado
    End Function
#End Region

#Region "Botones"
    Private Sub btnFolio_Click(sender As Object, e As EventArgs) Handles btnFolio.Click
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' AdminPAQ keeps a blank series as a fixed run of spaces, so only a non-blank series
            ' is appended as folio_serie, the format split after the search.
            OdbConnection.GCampo1 = "IIF(serie='              ', ALLTRIM(str(folio)),ALLTRIM(str(folio)+'_'+serie))"
            OdbConnection.GCampo2 = "crazonso01"
            OdbConnection.GCampo3 = "iddocto"
            OdbConnection.Gtabla = "transacciodocto INNER JOIN mgw10002 ON transacciodocto.codcteprov = mgw10002.ccodigoc01 "
            OdbConnection.GCondicion = "WHERE concep='OP' and "
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            OdbConnection.GCampo1 = "CASE WHEN (serie IS NULL or serie='') THEN str(folio) ELSE str(folio)+'_'+serie END"
            OdbConnection.GCampo2 = "crazonsocial"
            OdbConnection.GCampo3 = "iddocto"
            OdbConnection.Gtabla = "transacciodocto INNER JOIN admclientes ON transacciodocto.codcteprov = admclientes.CCODIGOCLIENTE "
            OdbConnection.GCondicion = "WHERE concep='OP' and "
        Else
            ' This system lists plain folios without a series, so no underscore reaches the split
            ' below.
            OdbConnection.GCampo1 = "str(folio)"
            OdbConnection.GCampo2 = "OfficialName"
            OdbConnection.GCampo3 = "iddocto"
            OdbConnection.Gtabla = "transacciodocto INNER JOIN orgBusinessEntity ON transacciodocto.codcteprov = orgBusinessEntity.BusinessEntityKey "
            OdbConnection.GCondicion = "WHERE concep='OP' and "
        End If

        IClsConfiguraControl.BuscaF3(txtFolio, 1, 2, Nothing)

        If My.Forms.FrmGen002_Busquedas.GCodigo <> "" Then
            Dim sFolio As String = My.Forms.FrmGen002_Busquedas.GCodigo
            ' The returned code is split at the first underscore: "123_A" gives folio "123" and
            ' series "A"; a code without one clears the series.
            If sFolio.Contains("_") Then
                txtFolio.Text = sFolio.Substring(0, sFolio.IndexOf("_"))
                Txtserie.Text = sFolio.Substring(sFolio.IndexOf("_") + 1).Trim
            Else
                txtFolio.Text = sFolio
                Txtserie.Text = ""
            End If
            ' The folio part is converted with CInt and the selected order is loaded into the
            ' form.
            despliegaOrden(CInt(txtFolio.Text))
        End If
    End Sub

    Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click
        Try

            'Validacion cuando existe planeacion no debe ir vacio el turno..
            If tienePlaneacion = True And comboTurnos.Visible Then
                If comboTurnos.Items.Count = 0 Then
                    MsgBox("Debe crear jornadas productivas para poder calcular la fecha de producción", MsgBoxStyle.Exclamation, Nothing)
                End If
            End If


            ' An empty grid skips the whole save without any message.
            If DgvPedidos.RowCount > 0 Then
                LblInfo.Focus()
                ' A single row with a blank Ccodigo counts as having no movements, so nothing is
                ' saved.
                If DgvPedidos.RowCount = 1 Then
                    If DgvPedidos.Item("Ccodigo", 0).Value & "" = "" Then
                        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "No existe movimientos para guardar!!!", 0)
                        picMensajes.Focus()
                        Exit Sub
                    End If
                End If
                ' Every row must have a warehouse chosen; the first row still showing "(Ninguno)"
                ' cancels the save before guardar runs.
                For i As Integer = 0 To DgvPedidos.RowCount - 1
                    If DgvPedidos.Item("Calmacen", i).Value = "(Ninguno)" Then
                        MessageBox.Show("No se puede guardar la orden de producción, seleccione almacén")
                        Exit Sub
                    End If
                Next
                guardar()
                MsgBox("Transacción realizada con éxito", MsgBoxStyle.Information, Nothing)
                ' The saved order is reloaded by folio so the form shows what was stored.
                despliegaOrden(CInt(txtFolio.Text))

                ' From here on the form is marked as working on an existing order.
                sOperacion = "MODIFICACION"
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

#End Region

End Class
