' Lets the user pick a concept for the form, either a product of type 3 or an extra-expense
' record, depending on the selected radio button. The click handler stores the column names, table
' and WHERE prefix in shared OdbConnection fields, then calls BuscaF3. Afterwards it reads the
' chosen code, description and id back from the shared fields of FrmGen002_Busquedas.
Partial Public Class FrmCos08
    Inherits System.Windows.Forms.Form

    Private Sub FrmCos08_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' Dispose only when the form is not already being disposed, so closing the window still
        ' releases the form.
        If Not Disposing Then MyBase.Dispose()
    End Sub
    Private Sub btnConcepto_Click(sender As Object, e As EventArgs) Handles btnConcepto.Click
        Try
            ' The cost radio button selects products; otherwise the lookup goes to the
            ' extra-expense table.
            If rdbCostoAdmin.Checked Then
                ' The same product lookup targets different column and table names depending on
                ' the system type.
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    'Consultamos el concepto de AdminPaq
                    OdbConnection.GCampo1 = "ccodigop01"
                    OdbConnection.GCampo2 = "cnombrep01"
                    OdbConnection.GCampo3 = "cidprodu01"
                    OdbConnection.Gtabla = "mgw10005"
                    OdbConnection.GCondicion = "WHERE ctipopro01=3 and "
                    iclsConfiguraControl.BuscaF3(TxtCodigo, 1, 3, Nothing)
                    ' An empty code leaves the code, description and iIdServicio unchanged.
                    If FrmGen002_Busquedas.GCodigo <> "" Then
                        TxtCodigo.Text = FrmGen002_Busquedas.GCodigo
                        TxtDescrip.Text = FrmGen002_Busquedas.GDescripcion
                        ' A non-numeric identifier makes CInt throw, which ends up in the Catch
                        ' below.
                        iIdServicio = CInt(FrmGen002_Busquedas.Gidentificador)
                    End If
                Else
                    OdbConnection.GCampo1 = "CCODIGOPRODUCTO"
                    OdbConnection.GCampo2 = "CNOMBREPRODUCTO"
                    OdbConnection.GCampo3 = "CIDPRODUCTO"
                    OdbConnection.Gtabla = "admproductos"
                    OdbConnection.GCondicion = "WHERE CTIPOPRODUCTO=3 and "
                    iclsConfiguraControl.BuscaF3(TxtCodigo, 1, 3, Nothing)
                    If FrmGen002_Busquedas.GCodigo <> "" Then
                        TxtCodigo.Text = FrmGen002_Busquedas.GCodigo
                        TxtDescrip.Text = FrmGen002_Busquedas.GDescripcion
                        iIdServicio = CInt(FrmGen002_Busquedas.Gidentificador)
                    End If
                End If

            Else
                'Consultamos el gasto extra
                OdbConnection.GCampo1 = "codgtoext"
                OdbConnection.GCampo2 = "nomgtoext"
                OdbConnection.GCampo3 = "idgtoext "
                OdbConnection.Gtabla = "tblgextras"
                OdbConnection.GCondicion = "WHERE "
                iclsConfiguraControl.BuscaF3(TxtCodigo, 1, 2, Nothing)
                If FrmGen002_Busquedas.GCodigo <> "" Then
                    TxtCodigo.Text = FrmGen002_Busquedas.GCodigo
                    TxtDescrip.Text = FrmGen002_Busquedas.GDescripcion
                    iIdServicio = CInt(FrmGen002_Busquedas.Gidentificador)
                End If
            End If

        Catch ex As Exception
            ' Any failure is only shown to the user, so fields already filled before the error
            ' stay filled.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
