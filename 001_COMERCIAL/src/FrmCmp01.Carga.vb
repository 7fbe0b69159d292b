' Prepares the purchase order form when it loads: it sets the order date from the server, reads
' decimal settings and the tax rate from the company parameters, and fills the concept list. Each
' lookup picks its table and column names by whether the system type is "AdminPAQ" or not. Any
' exception stops the rest of the setup and is shown in a message box.
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class FrmCmp01
    Inherits System.Windows.Forms.Form

    Private Sub FrmCmp01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Call IClsConfiguraControl.InicializaForm(Me, "Órden de compra")

            'colores
            Me.BackColor = SystemColors.Control
            textGrid = ""
            Call ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", Deshabilitado)


            dtpFechaPed.Value = ICLSLlenaControl.FechaServer()

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' These three values are read before ponColumna is called.
                decCantidad = ICLSdevuelveDts.DevuelveValor("Cdecimal01", "mgw10000", "", "S").Trim
                decPrecio = ICLSdevuelveDts.DevuelveValor("Cdecimal02", "mgw10000", "", "S").Trim
                decTipoCa = ICLSdevuelveDts.DevuelveValor("Cdecimal04", "mgw10000", "", "S").Trim
            Else
                decCantidad = ICLSdevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S").Trim
                decPrecio = ICLSdevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", "admParametros", "", "S").Trim
                decTipoCa = ICLSdevuelveDts.DevuelveValor("CDECIMALESTIPOSCAMBIO", "admParametros", "", "S").Trim
            End If
            Call ponColumna()

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iva = ICLSdevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
            Else
                iva = ICLSdevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
            End If
            ivaEmpresa = iva

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Only concepts whose document type is 17 are listed. The second query aliases its
                ' columns to the names used by the first, so the combo box gets the same columns
                ' in both branches.
                Dim dtConceptos As DataTable = ICLSdevuelveDts.DevuelveDTS("Ccodigoc01,Cnombrec01", "mgw10006", "WHERE ciddocum01=17", 13).Tables(0)
                Me.cmbConceptoCom.DataSource = dtConceptos
                ' The default series comes from the concept selected right after binding, and a
                ' stored text of "NULL" becomes an empty box.
                Me.Txtserie.Text = ICLSdevuelveDts.DevuelveValor("Cseriepo01", "Mgw10006", "WHERE Ccodigoc01='" & cmbConceptoCom.SelectedValue & "'", "S").Trim
                If Txtserie.Text = "NULL" Then Me.Txtserie.Text = ""
            Else
                Dim dtConceptos As DataTable = ICLSdevuelveDts.DevuelveDTS("CCODIGOCONCEPTO Ccodigoc01,CNOMBRECONCEPTO Cnombrec01", "admConceptos", "WHERE CIDDOCUMENTODE=17", 17).Tables(0)
                Me.cmbConceptoCom.DataSource = dtConceptos
                Me.Txtserie.Text = ICLSdevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='" & cmbConceptoCom.SelectedValue & "'", "S").Trim
                If Txtserie.Text = "NULL" Then Me.Txtserie.Text = ""
            End If

            sCodConcepto = cmbConceptoCom.SelectedValue

            ' An empty grid row is added before ubicarCelda is called with 1 and 3.
            Me.DgvCompras.Rows.Add()
            Call ubicarCelda(1, 3)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
