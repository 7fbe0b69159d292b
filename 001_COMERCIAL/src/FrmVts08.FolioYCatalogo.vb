' Computes the next invoice folio for a series and lets the user pick a customer from a search
' catalog. The click handler picks table, column and filter names by OdbConnection.sTipoSistema
' and passes them to Catalogo, which stores them in shared OdbConnection fields before opening the
' F3 search. Results come back through shared FrmGen002_Busquedas fields, read after the search
' returns.
Imports System.Data.SqlClient
Imports Newtonsoft.Json
Imports System.Net.Http
Imports System.Security.Cryptography
Imports COMERCIAL.ClsLeerInisClie

Partial Public Class FrmVts08

    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Takes the largest cfolio of concept 2 documents in the series from Txtserie, quotes doubled
    ''' for the SQL literal, and adds one; a maximum of 57 gives 58.
    ''' </summary>
    Private Function pedirFolio() As Integer

        Dim idoc As Integer
        Dim IFolio As String
        Dim bnd As Boolean

        'Trae el folio de acuerdo a la serie
        IFolio = Me.IClsDevuelveDts.DevuelveValor("MAX(cfolio)", "admDocumentos", "where CIDCONCEPTODOCUMENTO =2 and CSERIEDOCUMENTO='" & Txtserie.Text.Replace("'", "''") & "'", "S").Trim()

        ' "NULL" or empty means the series has no documents yet, so the first folio is 1.
        bnd = (IFolio = "NULL" Or IFolio = "")

        If bnd Then
            idoc = 0
        Else
            idoc = CInt(IFolio)
        End If

        'agrega +1 para  la siguiente factura 
        idoc = idoc + 1

        Return idoc
    End Function

    Private Sub bttnCodigo_Click(sender As System.Object, e As System.EventArgs) Handles bttnCodigo.Click

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Catalogo("Ccodigoc01", "Crazonso01", "CRFC", "Mgw10002", "WHERE Cestatus=1 AND CTIPOCLI01 <= 2 AND Ccodigoc01 <> '(Ninguno)' AND ", TxtCodigo)
        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            Catalogo("CCODIGOCLIENTE", "CRAZONSOCIAL", "CRFC", "admClientes", "WHERE CESTATUS=1 AND CTIPOCLIENTE <= 2 AND CCODIGOCLIENTE <> '(Ninguno)' AND ", TxtCodigo)
        Else
            ' Excludes owned entities and blacklist status 3, a missing status counting as 0;
            ' every branch's condition ends in AND.
            Catalogo("be.BusinessEntityKey", "be.OfficialName", "ik.IdentificationValue", "orgCustomer c left join orgBusinessEntity be on c.BusinessEntityID = be.BusinessEntityID left join orgIdentificationKey ik on be.BusinessEntityID = ik.BusinessEntityID", "WHERE c.OwnedBusinessEntityID = " & OdbConnection.iIdEmpresa & " and be.IsOwned = 0 and isnull(c.BlackListStatusID, 0) <> 3 and ", TxtCodigo)
        End If

        ' RFC is filled from Gidentificador and the address is cleared.
        If FrmGen002_Busquedas.Gidentificador <> "" Then
            TxtNombre.Text = ""
            TxtRfc.Text = ""
            TxtDirCli.Text = ""

            TxtNombre.Text = FrmGen002_Busquedas.GDescripcion.Trim

            TxtRfc.Text = FrmGen002_Busquedas.Gidentificador.Trim
            vaciarCliente()

        End If


    End Sub


    Private Sub Catalogo(ByVal cmp1 As String, ByVal cmp2 As String, ByVal cmp3 As String, ByVal tabla As String, ByVal cond As String, ByRef txtControl As TextBox, Optional ByVal pos As Integer = 0)
        Try

            OdbConnection.GCampo1 = cmp1
            OdbConnection.GCampo2 = cmp2
            OdbConnection.GCampo3 = cmp3
            OdbConnection.Gtabla = tabla
            OdbConnection.GCondicion = cond

            IClsConfiguraControl.BuscaF3(txtControl, pos, 3, Nothing)
            ' An empty GCodigo leaves the text box unchanged.
            If FrmGen002_Busquedas.GCodigo <> "" Then
                txtControl.Text = FrmGen002_Busquedas.GCodigo.Trim
            End If

        Catch ex As Exception
            ' Errors are only shown, not rethrown.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
