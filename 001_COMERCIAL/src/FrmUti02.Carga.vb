' Lets the user pick which catalog tables to migrate and choose a source company. On load, each
' table named in the first column of sTablas is counted, and its checkbox is offered, already
' checked, only when that table is still empty; tables that already hold rows are locked out. The
' F3 search button reads two registry values to find an external data folder, opens an OLE DB
' connection there, and lists the companies it holds through the shared search form. The company
' the user picks has its name and data folder copied into txtCodigoP and txtRuta.
Imports System.Data.SqlClient
Imports System.Data.Sql
Imports System.Data.OleDb
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json

Partial Public Class FrmUti02
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets every catalog checkbox from the row count of its table, then calls vaciarOpc once all
    ''' of them are set.
    ''' </summary>
    Private Sub FrmUti02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim iCont As Integer = 0
        Dim iNeto As Integer = 0
        Dim bPermiso As Byte
        ICLSConfiguraControl.InicializaForm(Me, "Migración de catálogos")
        ' sTablas has two columns, so Length / 2 gives its row count. For example, a 28 by 2 array
        ' has Length 56, which gives iNeto 28, so iCont runs from 0 to 27. The division yields a
        ' Double that is converted implicitly, and it stays exact as long as the array keeps two
        ' columns.
        iNeto = sTablas.Length / 2
        For iCont = 0 To iNeto - 1
            ' Counts the rows in the table named in column 0 of the current row. DevuelveValor
            ' returns the count, CInt makes it an Integer, and any count above zero marks the
            ' table as already holding data.
            If CInt(ICLSdevuelveDts.DevuelveValor("COUNT(*)", sTablas(iCont, 0), "", "S")) > 0 Then
                bPermiso = 1
            Else
                bPermiso = 0
            End If
            ' Row iCont drives checkbox chk(iCont + 1), so row 0 drives chk01 and row 27 drives
            ' chk28. Rows past 27 match no case and change nothing on the form. Adding a table to
            ' sTablas therefore also needs a new checkbox and a new case here.
            Select Case iCont
                Case 0
                    ' The integers 0 and 1 are converted implicitly to False and True. A table
                    ' that already has rows gets its box disabled and cleared, so the user cannot
                    ' select it. An empty table gets its box enabled and pre-checked. For example,
                    ' a count of 15 for row 2 leaves chk03 greyed out and unchecked.
                    If bPermiso = 1 Then
                        chk01.Enabled = 0
                        chk01.Checked = 0
                    Else
                        chk01.Enabled = 1
                        chk01.Checked = 1
                    End If
                Case 1
                    If bPermiso = 1 Then
                        chk02.Enabled = 0
                        chk02.Checked = 0
                    Else
                        chk02.Enabled = 1
                        chk02.Checked = 1
                    End If
                Case 2
                    If bPermiso = 1 Then
                        chk03.Enabled = 0
                        chk03.Checked = 0
                    Else
                        chk03.Enabled = 1
                        chk03.Checked = 1
                    End If
                Case 3
                    If bPermiso = 1 Then
                        chk04.Enabled = 0
                        chk04.Checked = 0
                    Else
                        chk04.Enabled = 1
                        chk04.Checked = 1
                    End If
                Case 4
                    If bPermiso = 1 Then
                        chk05.Enabled = 0
                        chk05.Checked = 0
                    Else
                        chk05.Enabled = 1
                        chk05.Checked = 1
                    End If
                Case 5
                    If bPermiso = 1 Then
                        chk06.Enabled = 0
                        chk06.Checked = 0
                    Else
                        chk06.Enabled = 1
                        chk06.Checked = 1
                    End If
                Case 6
                    If bPermiso = 1 Then
                        chk07.Enabled = 0
                        chk07.Checked = 0
                    Else
                        chk07.Enabled = 1
                        chk07.Checked = 1
                    End If
                Case 7
                    If bPermiso = 1 Then
                        chk08.Enabled = 0
                        chk08.Checked = 0
                    Else
                        chk08.Enabled = 1
                        chk08.Checked = 1
                    End If
                Case 8
                    If bPermiso = 1 Then
                        chk09.Enabled = 0
                        chk09.Checked = 0
                    Else
                        chk09.Enabled = 1
                        chk09.Checked = 1
                    End If
                Case 9
                    If bPermiso = 1 Then
                        chk10.Enabled = 0
                        chk10.Checked = 0
                    Else
                        chk10.Enabled = 1
                        chk10.Checked = 1
                    End If
                Case 10
                    If bPermiso = 1 Then
                        chk11.Enabled = 0
                        chk11.Checked = 0
                    Else
                        chk11.Enabled = 1
                        chk11.Checked = 1
                    End If
                Case 11
                    If bPermiso = 1 Then
                        chk12.Enabled = 0
                        chk12.Checked = 0
                    Else
                        chk12.Enabled = 1
                        chk12.Checked = 1
                    End If
                Case 12
                    If bPermiso = 1 Then
                        chk13.Enabled = 0
                        chk13.Checked = 0
                    Else
                        chk13.Enabled = 1
                        chk13.Checked = 1
                    End If
                Case 13
                    If bPermiso = 1 Then
                        chk14.Enabled = 0
                        chk14.Checked = 0
                    Else
                        chk14.Enabled = 1
                        chk14.Checked = 1
                    End If
                Case 14
                    If bPermiso = 1 Then
                        chk15.Enabled = 0
                        chk15.Checked = 0
                    Else
                        chk15.Enabled = 1
                        chk15.Checked = 1
                    End If
                Case 15
                    If bPermiso = 1 Then
                        chk16.Enabled = 0
                        chk16.Checked = 0
                    Else
                        chk16.Enabled = 1
                        chk16.Checked = 1
                    End If
                Case 16
                    If bPermiso = 1 Then
                        chk17.Enabled = 0
                        chk17.Checked = 0
                    Else
                        chk17.Enabled = 1
                        chk17.Checked = 1
                    End If
                Case 17
                    If bPermiso = 1 Then
                        chk18.Enabled = 0
                        chk18.Checked = 0
                    Else
                        chk18.Enabled = 1
                        chk18.Checked = 1
                    End If
                Case 18
                    If bPermiso = 1 Then
                        chk19.Enabled = 0
                        chk19.Checked = 0
                    Else
                        chk19.Enabled = 1
                        chk19.Checked = 1
                    End If
                Case 19
                    If bPermiso = 1 Then
                        chk20.Enabled = 0
                        chk20.Checked = 0
                    Else
                        chk20.Enabled = 1
                        chk20.Checked = 1
                    End If
                Case 20
                    If bPermiso = 1 Then
                        chk21.Enabled = 0
                        chk21.Checked = 0
                    Else
                        chk21.Enabled = 1
                        chk21.Checked = 1
                    End If
                Case 21
                    If bPermiso = 1 Then
                        chk22.Enabled = 0
                        chk22.Checked = 0
                    Else
                        chk22.Enabled = 1
                        chk22.Checked = 1
                    End If
                Case 22
                    If bPermiso = 1 Then
                        chk23.Enabled = 0
                        chk23.Checked = 0
                    Else
                        chk23.Enabled = 1
                        chk23.Checked = 1
                    End If
                Case 23
                    If bPermiso = 1 Then
                        chk24.Enabled = 0
                        chk24.Checked = 0
                    Else
                        chk24.Enabled = 1
                        chk24.Checked = 1
                    End If
                Case 24
                    If bPermiso = 1 Then
                        chk25.Enabled = 0
                        chk25.Checked = 0
                    Else
                        chk25.Enabled = 1
                        chk25.Checked = 1
                    End If
                Case 25
                    If bPermiso = 1 Then
                        chk26.Enabled = 0
                        chk26.Checked = 0
                    Else
                        chk26.Enabled = 1
                        chk26.Checked = 1
                    End If
                Case 26
                    If bPermiso = 1 Then
                        chk27.Enabled = 0
                        chk27.Checked = 0
                    Else
                        chk27.Enabled = 1
                        chk27.Checked = 1
                    End If
                Case 27
                    If bPermiso = 1 Then
                        chk28.Enabled = 0
                        chk28.Checked = 0
                    Else
                        chk28.Enabled = 1
                        chk28.Checked = 1
                    End If
            End Select
        Next iCont
        vaciarOpc()
    End Sub
    ''' <summary>
    ''' Each check below ends the handler with a message as soon as a registry value comes back
    ''' empty, before any connection is created.
    ''' </summary>
    Private Sub cmdF3P_Click(sender As Object, e As EventArgs) Handles cmdF3P.Click
        Dim sUsuario As String
        sUsuario = OdbConnection.sUsuario
        Dim sRutaDatosAdm As String = ""
        Dim sRutaActualizacionesAdm As String = ""
        ' Reads the registry value with selector 1 under the key named in the call. An empty
        ' result is reported to the user as the program not being installed.
        sRutaActualizacionesAdm = (New Librerias.RegistrySL).LeerRegistro(1, "AdminPAQ")
        If sRutaActualizacionesAdm = "" Then
            MessageBox.Show("No se encuentra instalado el AdminPaq", "Atención")
            Return
        End If
        ' Selector 7 supplies the data folder used to build the connection. An empty result stops
        ' the handler here.
        sRutaDatosAdm = (New Librerias.RegistrySL).LeerRegistro(7, "AdminPAQ")
        If sRutaDatosAdm = "" Then
            MessageBox.Show("No se encuentra la ruta de datos del AdminPaq", "Atención")
            Return
        End If
        ' Removes a single trailing backslash before the path goes to CreaConnection, so a path
        ' ending in \Datos\ becomes one ending in \Datos. Only one separator is dropped.
        If Strings.Right(sRutaDatosAdm, 1) = "\" Then
            sRutaDatosAdm = sRutaDatosAdm.Substring(0, sRutaDatosAdm.Length - 1)
        End If
        ' The connection goes into the shared field ODBConnectionAdm, not a local variable. Each
        ' click creates a new connection through CreaConnection, opens it just before the query
        ' and closes it at the end of the handler.
        ODBConnectionAdm = OdbConnection.CreaConnection(sRutaDatosAdm, "AdminPAQ")
        Dim oDt As DataTable
        oDt = New DataTable
        ODBConnectionAdm.Open()
        Dim sSql As String
        ' Lists each company whose cidempresa is above 1. alltrim runs inside the provider's
        ' query, not in .NET, and trims the name and the folder. The aliases expose these as the
        ' Codigo, Descripcion and Identificador columns of oDt.
        sSql = "SELECT cidempresa as Codigo, alltrim(Cnombree01) as Descripcion,alltrim(Crutadatos) as Identificador " & _
                "From MGW00001 WHERE cidempresa>1"
        Dim Adaptador As OleDb.OleDbDataAdapter
        Adaptador = New OleDb.OleDbDataAdapter(sSql, ODBConnectionAdm)
        Adaptador.Fill(oDt)
        ' GCampo1 to GCampo3 are reset to empty strings before the search form is shown.
        OdbConnection.GCampo1 = ""
        OdbConnection.GCampo2 = ""
        OdbConnection.GCampo3 = ""
        ' BuscaF3 receives the text box and the filled table. The choice is then read from the
        ' default instance My.Forms.FrmGen002_Busquedas rather than from a return value.
        ICLSConfiguraControl.BuscaF3(txtCodigoP, 3, 1, oDt)
        ' Under VB string comparison, GCodigo > "" is true for any non-empty code and false for an
        ' empty one. An empty code therefore leaves both text boxes as they were.
        If My.Forms.FrmGen002_Busquedas.GCodigo > "" Then
            ' txtCodigoP receives the company name from Descripcion, not the code. txtRuta
            ' receives the data folder from Identificador, trimmed again on the .NET side.
            txtCodigoP.Text = My.Forms.FrmGen002_Busquedas.GDescripcion
            txtRuta.Text = My.Forms.FrmGen002_Busquedas.Gidentificador.Trim
        End If
        ' Closes the shared connection only on the normal path through the handler. The next click
        ' builds and opens a fresh connection by repeating the same registry steps.
        ODBConnectionAdm.Close()
    End Sub
End Class
