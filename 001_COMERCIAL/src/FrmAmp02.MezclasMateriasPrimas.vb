' Fills three dependent grids for the component chosen in dgvComponentes. The first holds mixes
' (seccion 4), the second holds raw materials under a mix or directly under the component (seccion
' 3 or 6), and the third holds substitute products listed in CAT_SUSTITUTOS for the current raw
' material. Each loader reads its parent grid's current row, queries through ICLSDevuelveDts with
' product tables chosen by OdbConnection.sTipoSistema, binds the result and calls the next loader
' down the chain. datCargados is the shared guard: loaders and LimpiarGrid set it to 0 while
' changing grids and back to 1 when done. The SelectionChanged handlers reload only when it is 1,
' so selection events raised by rebinding do not start nested reloads. Sustituir locks the form
' and starts a background worker once an order and substitutes exist.
Imports System.Data.SqlClient
Imports System.Data.SqlTypes
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Menu
Imports System.Xml.Serialization
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Partial Public Class FrmAmp02
    Inherits System.Windows.Forms.Form


#Region "Devuelve DTS"

    ''' <summary>
    ''' Loads the current component's mixes, matching its ORDEN, FOLIO and CODIGO (as padre). When
    ''' mixes exist they go to dgvMezclas and CargarMP(1) follows. Otherwise the result goes to
    ''' dgvMP and CargarMP(0) loads raw materials that hang straight from the component. ORDEN is
    ''' concatenated without quotes, so it must hold a numeric value.
    ''' </summary>
    Private Sub CargarMezclas()
        datCargados = 0
        Try
            'Obtenermaos el campo de la tabla que se esta segmentando
            Dim intRowComponentes As Int16 = dgvComponentes.CurrentRow.Index
            Dim dtMezclas As DataTable
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtMezclas = Me.ICLSDevuelveDts.DevuelveDTS("CCODIGOP01 as codigoM,M5.CNOMBREP01 as nombreM,IDPRODU01,IDPRODU01B,CODIGO,IDENT,seccion", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "WHERE orden=" & dgvComponentes.Item(dgvComponentes.Columns.Item("ORDEN").Index, intRowComponentes).Value & " AND folio='" & dgvComponentes.Item(dgvComponentes.Columns.Item("FOLIO").Index, intRowComponentes).Value & "' AND padre='" & dgvComponentes.Item(dgvComponentes.Columns.Item("CODIGO").Index, intRowComponentes).Value & "' AND seccion=4", 0).Tables.Item(0)
            Else
                dtMezclas = Me.ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO as codigoM,M5.CNOMBREPRODUCTO as nombreM,IDPRODU01,IDPRODU01B,CODIGO,IDENT,seccion", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE orden=" & dgvComponentes.Item(dgvComponentes.Columns.Item("ORDEN").Index, intRowComponentes).Value & " AND folio='" & dgvComponentes.Item(dgvComponentes.Columns.Item("FOLIO").Index, intRowComponentes).Value & "' AND padre='" & dgvComponentes.Item(dgvComponentes.Columns.Item("CODIGO").Index, intRowComponentes).Value & "' AND seccion=4", 0).Tables.Item(0)
            End If

            'Verificamos que el grid de la MP tenga registros para cargarlos
            Dim intExisteMP As Int16 = 0
            ' Column 6 is seccion. The query already filters seccion=4, so any returned row marks
            ' mixes as present, and an empty result leaves intExisteMP at 0.
            For index As Integer = 0 To dtMezclas.Rows.Count - 1
                If dtMezclas(index).Item(6) = 4 Then
                    intExisteMP = 1
                    Exit For
                End If
            Next
            If intExisteMP = 0 Then
                dgvMP.DataSource = dtMezclas
                If dgvMP.Rows.Count > 0 Then
                    ' Only codigoM and nombreM from the select list stay visible; the ID, code and
                    ' section columns are hidden.
                    dgvMP.Columns.Item("IDPRODU01").Visible = False
                    dgvMP.Columns.Item("IDPRODU01B").Visible = False
                    dgvMP.Columns.Item("CODIGO").Visible = False
                    dgvMP.Columns.Item("IDENT").Visible = False
                    dgvMP.Columns.Item("SECCION").Visible = False
                    Me.ICLSLlenaControl.TrimDataGridView(dgvMP)

                    'Carga MPS
                    CargarMPS()
                Else
                    ' With no rows in dgvMP, the substitutes are emptied and raw materials are
                    ' looked up directly under the component.
                    LimpiarGrid(Me.dgvMPS)
                    CargarMP(0)
                End If
            Else
                dgvMezclas.DataSource = dtMezclas
                If dgvMezclas.Rows.Count > 0 Then
                    dgvMezclas.Columns.Item("IDPRODU01").Visible = False
                    dgvMezclas.Columns.Item("IDPRODU01B").Visible = False
                    dgvMezclas.Columns.Item("CODIGO").Visible = False
                    dgvMezclas.Columns.Item("IDENT").Visible = False
                    dgvMezclas.Columns.Item("SECCION").Visible = False
                    Me.ICLSLlenaControl.TrimDataGridView(dgvMezclas)

                    'Carga MP
                    CargarMP(1)
                Else
                    'Limpiara grid MP y MPS si no hay mezclas
                    Me.LimpiarGrid(dgvMP)
                    Me.LimpiarGrid(dgvMPS)
                End If
            End If
            ' Reached only when no exception occurred. After a failure, datCargados stays 0 and
            ' the selection handlers skip reloading until something sets it back to 1.
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
#Region "Cargar MP"
    ''' <summary>
    ''' With existeMz 0, it searches raw materials whose padre is the component code, also filtered
    ''' by SERIEDOC. With existeMz 1, it also accepts the current mix's CODIGO as padre and drops
    ''' the SERIEDOC filter. All values are trimmed before being concatenated into the WHERE clause.
    ''' </summary>
    Private Sub CargarMP(ByVal existeMz As Byte)
        datCargados = 0
        Try
            'Obtenermaos el campo de la tabla que se esta segmentando
            Dim intRowComponentes As Int16 = dgvComponentes.CurrentRow.Index
            Dim orden As String = Trim(dgvComponentes.Item(dgvComponentes.Columns.Item("ORDEN").Index, intRowComponentes).Value)
            Dim folio As String = Trim(dgvComponentes.Item(dgvComponentes.Columns.Item("FOLIO").Index, intRowComponentes).Value)
            Dim codigo As String = Trim(dgvComponentes.Item(dgvComponentes.Columns.Item("CODIGO").Index, intRowComponentes).Value)
            Dim seriedoc As String = Trim(dgvComponentes.Item(dgvComponentes.Columns.Item("SERIEDOC").Index, intRowComponentes).Value)
            Dim dtMP As DataTable = Nothing
            If existeMz = 0 Then
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtMP = Me.ICLSDevuelveDts.DevuelveDTS("CCODIGOP01 as codigoM,M5.CNOMBREP01 as nombreM,IDPRODU01,IDPRODU01B,CODIGO,IDENT,seccion", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "WHERE orden=" & orden & " AND folio='" & folio & "' AND padre='" & codigo & "' and seriedoc='" & seriedoc & "' AND (seccion=3 or seccion=6)", 0).Tables.Item(0)
                Else
                    dtMP = Me.ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO as codigoM,M5.CNOMBREPRODUCTO as nombreM,IDPRODU01,IDPRODU01B,CODIGO,IDENT,seccion", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE orden=" & orden & " AND folio='" & folio & "' AND padre='" & codigo & "' and seriedoc='" & seriedoc & "' AND (seccion=3 or seccion=6)", 0).Tables.Item(0)
                End If

            Else
                ' Requires a current row in dgvMezclas; with none, CurrentRow is Nothing and the
                ' resulting exception is shown by the Catch below.
                Dim intRowMezclas As Int16 = dgvMezclas.CurrentRow.Index
                Dim codM As String = Trim(dgvMezclas.Item(dgvMezclas.Columns.Item("CODIGO").Index, intRowMezclas).Value)
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtMP = Me.ICLSDevuelveDts.DevuelveDTS("CCODIGOP01 as codigoM,M5.CNOMBREP01 as nombreM,IDPRODU01,IDPRODU01B,CODIGO,IDENT,seccion", "PLANEA_PRODUCCION PP INNER JOIN MGW10005 M5 ON M5.CIDPRODU01 = PP.IDPRODU01 ", "WHERE orden=" & orden & " AND folio='" & folio & "' AND (padre='" & codM & "' OR padre='" & codigo & "') AND (seccion=3 or seccion=6)", 0).Tables.Item(0)
                Else
                    dtMP = Me.ICLSDevuelveDts.DevuelveDTS("M5.CCODIGOPRODUCTO as codigoM,M5.CNOMBREPRODUCTO as nombreM,IDPRODU01,IDPRODU01B,CODIGO,IDENT,seccion", "PLANEA_PRODUCCION PP INNER JOIN admProductos M5 ON M5.CIDPRODUCTO = PP.IDPRODU01", "WHERE orden=" & orden & " AND folio='" & folio & "' AND (padre='" & codM & "' OR padre='" & codigo & "') AND (seccion=3 or seccion=6)", 0).Tables.Item(0)
                End If
            End If
            ' Rebinding can raise dgvMP's SelectionChanged, but datCargados is still 0 here, so
            ' that handler does not reload.
            dgvMP.DataSource = dtMP
            If dgvMP.Rows.Count > 0 Then
                dgvMP.Columns.Item("IDPRODU01").Visible = False
                dgvMP.Columns.Item("IDPRODU01B").Visible = False
                dgvMP.Columns.Item("CODIGO").Visible = False
                dgvMP.Columns.Item("IDENT").Visible = False
                dgvMP.Columns.Item("SECCION").Visible = False
                Me.ICLSLlenaControl.TrimDataGridView(dgvMP)

                'Cargar grid MPS
                CargarMPS()
            Else
                ' When there are no raw materials, there is nothing to find substitutes for, so
                ' dgvMPS is emptied.
                Me.LimpiarGrid(dgvMPS)
            End If
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
#Region "Cargar Grid MPS"
    ''' <summary>
    ''' Finds substitutes for the current raw material. codMz is the current mix's product ID when
    ''' dgvMezclas has rows, otherwise the component's IDPRODU01. A CAT_SUSTITUTOS row qualifies
    ''' when its CIDPRODU02 is the raw material's ID, or when its CIDPRODU01 is codMz and its
    ''' CIDPRODU02 is the raw material's IDPRODU01B. The products named in CIDPRODU03 or CIDPRODU02
    ''' of qualifying rows are returned, with DISTINCT removing repeats.
    ''' </summary>
    Private Sub CargarMPS()
        datCargados = 0
        Try
            Dim codigoMP As String = ""
            Dim codMz As String = ""
            Dim idPMP As String = ""
            Dim idBMP As String = ""

            If dgvMezclas.Rows.Count > 0 Then
                codigoMP = Trim(dgvMP.CurrentRow.Cells("codigoMP").Value)
                codMz = Trim(dgvMezclas.CurrentRow.Cells("IDPRODU01").Value)
                idPMP = Trim(dgvMP.CurrentRow.Cells("IDPRODU01").Value)
                idBMP = Trim(dgvMP.CurrentRow.Cells("IDPRODU01B").Value)
            Else
                codigoMP = Trim(dgvMP.CurrentRow.Cells("codigoMP").Value)
                codMz = Trim(dgvComponentes.Item(dgvComponentes.Columns.Item("IDPRODU01").Index, dgvComponentes.CurrentRow.Index).Value)
                idPMP = Trim(dgvMP.CurrentRow.Cells("IDPRODU01").Value)
                idBMP = Trim(dgvMP.CurrentRow.Cells("IDPRODU01B").Value)
            End If
            Dim ds As New DataSet
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ds = Me.ICLSDevuelveDts.DevuelveDTS("DISTINCT M5.CCODIGOP01 as codigoMPS, M5.CNOMBREP01 as nombreMPS, M5.CIDPRODU01", "MGW10005 M5 INNER JOIN CAT_SUSTITUTOS CS ON ( CS.CIDPRODU02 = " & idPMP & ") OR (CS.CIDPRODU01 = " & codMz & " AND CS.CIDPRODU02 = " & idBMP & ")", " WHERE M5.CIDPRODU01 = CS.CIDPRODU03 OR M5.CIDPRODU01 = CS.CIDPRODU02", 0)
            Else
                ' The other system aliases CIDPRODUCTO as CIDPRODU01, so the hide step below uses
                ' one column name for both systems.
                ds = Me.ICLSDevuelveDts.DevuelveDTS("DISTINCT M5.CCODIGOPRODUCTO as codigoMPS, M5.CNOMBREPRODUCTO as nombreMPS, M5.CIDPRODUCTO as CIDPRODU01", "admProductos M5 INNER JOIN CAT_SUSTITUTOS CS ON ( CS.CIDPRODU02 = " & idPMP & ") OR (CS.CIDPRODU01 = " & codMz & " AND CS.CIDPRODU02 = " & idBMP & ")", "WHERE M5.CIDPRODUCTO = CS.CIDPRODU03 OR M5.CIDPRODUCTO = CS.CIDPRODU02", 0)
            End If
            ' The grid is detached from the old source before the binding source receives the new
            ' table.
            dgvMPS.DataSource = Nothing
            bsMPS.DataSource = ds.Tables(0)

            dgvMPS.DataSource = bsMPS
            ' Hidden even when no rows come back, because the column exists as soon as the table
            ' is bound.
            dgvMPS.Columns.Item("CIDPRODU01").Visible = False
            If dgvMPS.Rows.Count > 0 Then
                Me.ICLSLlenaControl.TrimDataGridView(dgvMPS)
            End If
            datCargados = 1
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region
#Region "Limpiar Grid"
    ''' <summary>
    ''' Removes the first row over and over, reading Count again after each removal, until the grid
    ''' is empty. It always ends by setting datCargados to 1, even when called inside a loader,
    ''' which lifts the loader's 0 early; a loader called afterwards sets it back to 0.
    ''' </summary>
    Private Sub LimpiarGrid(ByVal dgvLimpiar As DataGridView)
        'Inicia modificacion de datos en programa
        Me.datCargados = 0

        Dim c As Integer = 0
        c = dgvLimpiar.Rows.Count()
        While (c > 0)
            dgvLimpiar.Rows.RemoveAt(0)
            c = dgvLimpiar.Rows.Count()
        End While
        'Finaliza modificacion de datos en el programa
        Me.datCargados = 1
    End Sub

#End Region
#Region "SelectionChanged"
    ''' <summary>
    ''' A new component makes all three dependent grids stale, so they are emptied and the chain
    ''' restarts from the mixes. The message area is cleared first, whether or not a reload happens.
    ''' </summary>
    Private Sub dgvComponentes_SelectionChanged(sender As Object, e As EventArgs) Handles dgvComponentes.SelectionChanged
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 1)
        If datCargados = 1 Then
            Me.LimpiarGrid(dgvMezclas)
            Me.LimpiarGrid(dgvMP)
            Me.LimpiarGrid(dgvMPS)
            CargarMezclas()
        End If
    End Sub

    ''' <summary>
    ''' Changing the mix keeps dgvMezclas and reloads only the raw materials under the new mix,
    ''' followed by their substitutes.
    ''' </summary>
    Private Sub dgvMezclas_SelectionChanged(sender As Object, e As EventArgs) Handles dgvMezclas.SelectionChanged
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 1)
        If datCargados = 1 Then
            Me.LimpiarGrid(dgvMP)
            Me.LimpiarGrid(dgvMPS)
            CargarMP(1)
        End If
    End Sub

    ''' <summary>
    ''' Only the substitutes depend on the chosen raw material, so only dgvMPS is rebuilt.
    ''' </summary>
    Private Sub dgvMP_SelectionChanged(sender As Object, e As EventArgs) Handles dgvMP.SelectionChanged
        Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 1)
        If datCargados = 1 Then
            LimpiarGrid(Me.dgvMPS)
            CargarMPS()
        End If

    End Sub
#End Region
#Region "Sustituir"

    ''' <summary>
    ''' Two checks must pass before the form is locked: a production order in txtCProduccion and at
    ''' least one substitute row. The waiting message is shown before BloqueaControl locks the form,
    ''' and then BackgroundWorker2 runs its work off the UI thread.
    ''' </summary>
    Private Sub tstSustituir_Click(sender As Object, e As EventArgs) Handles tstSustituir.Click
        If txtCProduccion.Text <> "" Then
            If dgvMPS.RowCount > 0 Then
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Espere un momento... Proceso activo", 1)
                Me.ICLSLlenaControl.BloqueaControl(Me, True)
                BackgroundWorker2.RunWorkerAsync()
            Else
                Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "No cuenta con materia prima sustituta", 2)
            End If
        Else
            Me.ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "Seleccione una orden de producción", 3)
        End If
    End Sub
#End Region
#Region "BackgroundWorker1"
    Private Sub BackgroundWorker1_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

    End Sub

    ''' <summary>
    ''' Restores the form after BackgroundWorker1 finishes: it clears the message, unlocks the
    ''' controls and returns focus to the production-order box.
    ''' </summary>
    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        ICLSLlenaControl.Mensaje(Me.lblMensajes, Me.picMensajes, "", 1)
        ICLSLlenaControl.BloqueaControl(Me, False)
        txtCProduccion.Focus()
    End Sub

#End Region

End Class
