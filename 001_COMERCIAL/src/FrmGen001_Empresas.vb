' Lets the user pick a company from a list and makes it the program's open company. On load, the
' grid is filled from the company table of the current system type through a BindingSource. The
' shared OdbConnection is then pointed back at any company that is already open. Opening a
' company, by button, double-click or Enter, closes the previous one and sets the shared
' connection and the main form's company properties. It then prepares the company's tables and
' report folder, reads the decimal settings and closes the form, with bInicializaPri recording how
' the form was closed.
Imports System.Data.OleDb
Imports Microsoft.Win32


Imports System.Drawing.Imaging


Public Class FrmGen001_Empresas

    Dim iRegistroAdminPaq As New RegistroAdminPaq
    'valores para obtener las tablas necesarias para las formas de frmEmpresas
    Dim ClsCreaConnect As New CLSdevuelveDts


    Dim ClsLlenaControlI As New CLSLlenaControl

    'para la generación de tablas
    Dim iClsGeneraTablas As New ClsGeneraTablas

    'para actualizar las estructuras
    Dim iCLSArchivo As New CLSArchivo
    Dim iClsManttoTablas As New ClsManttoTablas

    'variable para asignar a la aplicación del cliente para verificación de doctos
    Dim appPath As String = Application.StartupPath & "\ReportesPRINOVIO1\"

    ''' <summary>
    ''' Sits between the company DataTable and GrdEmpresas, so the grid shows whatever table the
    ''' Load handler bound last.
    ''' </summary>
    Private WithEvents bdsDatos As New BindingSource


    ' -----------------------------
    Dim dtsEnlaza As DataSet
    Dim ConexionOleDb As OleDbConnection

    Dim StrCadRuta As String

    Dim StrCadPrograma As String
    ''' <summary>
    ''' Close mode, set just before each Me.Close: 2 after opening a company, 3 from Salir and 0
    ''' from Button1. The HandleDestroyed handler acts only when it is 1.
    ''' </summary>
    Dim bInicializaPri As Byte = False

    Dim StrRutaDatos As String
    Dim StrRutaDatosAnt As String = StrRutaDatos

    Public Sub New()
        InitializeComponent()
        ' Load is wired here rather than with Handles, so the list is read when the form loads.
        AddHandler Load, AddressOf FRMGEN0001_Empresas_Load
    End Sub

    ''' <summary>
    ''' Lista las empresas: en AdminPAQ la tabla MGW00001 de la carpeta del sistema; en los tipos
    ''' SQL la tabla Empresas de la base general (sBaseDatos). La empresa 1 (predeterminada) no se
    ''' lista, como en FrmUti02.
    ''' </summary>
    Private Sub FRMGEN0001_Empresas_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                Dim iClsInfoCW As New ClsInfoCW
                iClsInfoCW.CompSistema()
                OdbConnection.CreaConnection((New Librerias.RegistrySL).LeerRegistro(1, "AdminPAQ"), OdbConnection.sTipoSistema)
                ' Both queries alias their columns to the same names, which the grid handlers and
                ' SeleccionaEmpresa read by name. Only the SQL query sorts by company name; this
                ' one keeps the order the table returns.
                dtsEnlaza = ClsCreaConnect.DevuelveDTS("cidempresa as CidEmpresa,cnombree01 as Cnombree01,crutadatos as CrutaDatos,crutares01 as Crutares01", "MGW00001", "WHERE cidempresa>1")
            Else
                OdbConnection.CreaConnection(OdbConnection.sBaseDatos, OdbConnection.sTipoSistema)
                dtsEnlaza = ClsCreaConnect.DevuelveDTS("CidEmpresa,Cnombree01,CrutaDatos,Crutares01", "Empresas", "WHERE CidEmpresa>1 ORDER BY Cnombree01")
            End If
            ' Leída la lista, la conexión vuelve a la empresa abierta (si la hay), que sigue en uso si no se abre otra.
            If FrmPrincipal.PRutaEmpresa <> "" Then OdbConnection.CreaConnection(FrmPrincipal.PRutaEmpresa, OdbConnection.sTipoSistema)
            bdsDatos.DataSource = dtsEnlaza.Tables(0)
            GrdEmpresas.DataSource = bdsDatos
            GrdEmpresas.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)
            ' An empty list has no first row to read, so Label1 keeps its text.
            If GrdEmpresas.Rows.Count > 0 Then
                Label1.Text = GrdEmpresas.Rows(0).Cells("Crutares01").Value.ToString
            End If
        Catch ex As Exception
            ' Any failure above, such as a connection that cannot open, is only shown, and the
            ' grid stays unbound.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Salir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Salir.Click

        If OdbConnection.bIniciaSDK = True Then
            If OdbConnection.bFrmEmpresa = True Then
            End If
        End If



        ' Exit leaves the open company as it was, because nothing here closes it.
        bInicializaPri = 3
        Me.Close()

    End Sub

    Private Sub Abrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Abrir.Click
        SeleccionaEmpresa()

    End Sub

    ''' <summary>
    ''' Double-click and Enter open the selected company the same way the Abrir button does.
    ''' </summary>
    Private Sub GrdEmpresas_CellContentDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdEmpresas.CellContentDoubleClick
        SeleccionaEmpresa()
    End Sub

    Private Sub GrdEmpresas_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles GrdEmpresas.KeyDown
        If e.KeyCode = Keys.Enter Then
            SeleccionaEmpresa()
        End If

    End Sub

    Private Sub GrdEmpresas_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles GrdEmpresas.Click
        ' Clicking and entering a cell both show the row's Crutares01 in Label1 and its data path
        ' through Mensaje. Only the last argument to Mensaje differs.
        Label1.Text = GrdEmpresas.CurrentRow.Cells("Crutares01").Value

        ClsLlenaControlI.Mensaje(Mensajes, Mensaje, GrdEmpresas.CurrentRow.Cells("CrutaDatos").Value, 8)

    End Sub

    Private Sub GrdEmpresas_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles GrdEmpresas.CellEnter
        Label1.Text = GrdEmpresas.CurrentRow.Cells("Crutares01").Value
        ClsLlenaControlI.Mensaje(Mensajes, Mensaje, GrdEmpresas.CurrentRow.Cells("CrutaDatos").Value, 4)

    End Sub

    ''' <summary>
    ''' Opens the grid's current row as the program's company. An exception after CerrarEmpresa
    ''' leaves the previous company closed, shows the message and keeps this form open.
    ''' </summary>
    Private Sub SeleccionaEmpresa()
        'cierra la conexion
        Try

            ClsLlenaControlI.Mensaje(Mensajes, Mensaje, "Espere un momento... Proceso activo", 48)

            If FrmPrincipal.PRutaEmpresa <> "" Then
                Funciones_Globales.CerrarEmpresa()
            End If

            Dim BaseDatos As String
            Dim RefCliente As String

            ' BaseDatos depends on the system type. The "AdminPAQ" type uses the whole data path,
            ' the second named type uses only its last folder name, and any other type uses the
            ' general database.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                BaseDatos = Trim(GrdEmpresas.CurrentRow.Cells("CrutaDatos").Value)
            Else


                If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then

                    BaseDatos = Trim(GrdEmpresas.CurrentRow.Cells("CrutaDatos").Value)

                    ' For "C:\Datos\Empresa1", LastIndexOf gives 8, so the substring from 9 is
                    ' "Empresa1". A path with no backslash gives -1 + 1 = 0 and is kept whole.
                    BaseDatos = BaseDatos.Substring(BaseDatos.LastIndexOf("\") + 1)


                Else
                    BaseDatos = OdbConnection.sBaseDatos
                End If


            End If

            'actualiza la ruta de datos que se selecciono
            OdbConnection.StrRutaDatos2 = GrdEmpresas.CurrentRow.Cells("CrutaDatos").Value.ToString.Trim

            Dim RutaEmpre As String = GrdEmpresas.CurrentRow.Cells("Cnombree01").Value.ToString.Trim
            Dim IdEmpre As String = GrdEmpresas.CurrentRow.Cells("CidEmpresa").Value.ToString.Trim
            ' A non-numeric id makes CInt throw, which goes to the Catch after the previous
            ' company has already been closed.
            OdbConnection.iIdEmpresa = CInt(IdEmpre)

            OdbConnection.CreaConnection(BaseDatos, OdbConnection.sTipoSistema)

            ' The caption is the product's name and the company's, the same each time a company is opened.
            FrmPrincipal.Text = "PRODUCCION " & RutaEmpre
            ' The Load handler reconnects to PRutaEmpresa whenever it is not empty, so this value
            ' decides where the connection returns.
            FrmPrincipal.PNomEmpresa = RutaEmpre
            FrmPrincipal.PRutaEmpresa = BaseDatos
            FrmPrincipal.PIdEmpresa = IdEmpre


            RefCliente = BaseDatos

            Dim Contraseña = Nothing
            Dim RutaReportes As String = Application.StartupPath & "\ReportesPRINOVIO\"

            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Tries the key under Wow6432Node, where 64-bit Windows keeps a 32-bit install's
                ' entries, opened writable. If that key is missing, the native path is opened
                ' read-only.
                Dim key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Wow6432Node\Computación en Acción, SA CV\LORLEREL I PRODUCCION", True)

                If key Is Nothing Then
                    key = Registry.LocalMachine.OpenSubKey("SOFTWARE\Computación en Acción, SA CV\LORLEREL I PRODUCCION", False)

                End If

                Dim Lorlerel_Version As String = Nothing
                If Not key Is Nothing Then
                    Lorlerel_Version = key.GetValue("TIPOINSTALACION").ToString()
                    key.Close()
                End If

                ' If no key was found, Lorlerel_Version stays Nothing, which Visual Basic compares
                ' as an empty string. Since "" <> "4" is true, the tables are generated, and only
                ' a value of "4" skips them. The backup on the next step runs in either case.
                If Lorlerel_Version <> "4" Then

                    iClsGeneraTablas.GeneraTablasAdminPAQ(BaseDatos)
                    iClsGeneraTablas.verifica_datos("General")
                End If
                iClsGeneraTablas.GenereArchivoRespaldo(BaseDatos)
                ' Leaves only ReportesPRINOVIO1, the folder appPath points to. The old folder is
                ' deleted if both exist and renamed otherwise.
                If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\ReportesPRINOVIO") Then
                    If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\ReportesPRINOVIO1") Then
                        My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "\ReportesPRINOVIO", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Else
                        My.Computer.FileSystem.RenameDirectory(Application.StartupPath & "\ReportesPRINOVIO", "ReportesPRINOVIO1")
                    End If
                End If


            Else
                ' This is the same folder step as in the other branch, but here it runs before the
                ' tables are generated rather than after the backup.
                If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\ReportesPRINOVIO") Then
                    If My.Computer.FileSystem.DirectoryExists(Application.StartupPath & "\ReportesPRINOVIO1") Then
                        My.Computer.FileSystem.DeleteDirectory(Application.StartupPath & "\ReportesPRINOVIO", FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Else
                        My.Computer.FileSystem.RenameDirectory(Application.StartupPath & "\ReportesPRINOVIO", "ReportesPRINOVIO1")
                    End If
                End If


                ' RefCliente holds the same value as BaseDatos, so the tables, data checks and
                ' indexes are built for the company just connected.
                iClsGeneraTablas.GeneraTablaComercial(RefCliente)
                iClsGeneraTablas.verifica_datos("General")
                iClsGeneraTablas.creaIndices()
            End If

            ' The connection is opened on BaseDatos again, so the two configuration reads below
            ' query the selected company.
            OdbConnection.CreaConnection(BaseDatos, OdbConnection.sTipoSistema)
            ' Val turns the stored text into a number and gives 0 for text that does not start
            ' with digits. For example, "2" gives 2 and "" gives 0.
            OdbConnection.iDecimalesUnidades = Val(ClsCreaConnect.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=26 AND ctipodoc=120", "S"))
            ' Los decimales de precio son los del sistema administrativo, como los leen FrmVts03 y la devolución comercial.
            OdbConnection.iDecimalesPrecioVenta = Val(ClsCreaConnect.DevuelveValor(If(OdbConnection.sTipoSistema = "AdminPAQ", "cdecimal02", "CDECIMALESPRECIOVENTA"), If(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10000", "admParametros"), "", "S"))

            ' The form closes only after every step above succeeds, so on any failure it stays
            ' open and the user can pick again.
            bInicializaPri = 2
            Me.Close()
        Catch ex As System.Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs each pending row of tblActualiza (estatus '0') in order, executing its operacion text
    ''' and then marking the row '1', so a finished row is not run again.
    ''' </summary>
    Private Sub actualizaEstructuraTabla(ByRef ruta As String)

        Dim ident = ""
        Try
            Dim dtsMsoraA As DataTable = Nothing

            dtsMsoraA = ClsCreaConnect.DevuelveDTS("operacion,version,ident", "tblActualiza", "Where estatus='0'", 1).Tables(0)

            For i As Integer = 0 To dtsMsoraA.Rows.Count - 1
                ident = dtsMsoraA(i)(2).ToString.Trim
                Dim tmp = dtsMsoraA(i)(0).ToString.Trim

                If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                    ' For types other than "AdminPAQ", double quotes in the stored statement
                    ' become single quotes, so WHERE x="A" runs as WHERE x='A'.
                    tmp = Replace(tmp, """", "'")
                End If

                iClsManttoTablas.operacion(tmp)
                iClsManttoTablas.operacion("UPDATE tblActualiza SET estatus='1' WHERE ident=" & ident)

            Next
        Catch ex As System.Exception
            ' ident still holds the failing row, so that row is marked done and skipped next time.
            ' With three pending rows and the second failing, rows one and two are marked, and row
            ' three runs on the next start.
            iClsManttoTablas.operacion("UPDATE tblActualiza SET estatus='1' WHERE ident=" & ident)

            MessageBox.Show(ex.Message & vbCr & "Vuelva a iniciar la aplicación para que reanude el proceso de actualización")
        End Try
    End Sub

    Private Sub FRMGEN001_Empresas_HandleDestroyed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.HandleDestroyed

        Try

            ' Disposes the form only if it is not already being disposed.
            If Not Disposing Then Me.Dispose(False)

            ' With bFrmEmpresa set, the OLE DB connection, if any, and rushSK are released.
            ' Otherwise the shared connection is pointed back at the main form's company.
            If bInicializaPri = 1 Then      'si inicio de manera 1 es de OdbConnection.bInicia SDK, continua,
                If OdbConnection.bFrmEmpresa = True Then


                    If ConexionOleDb IsNot Nothing Then ConexionOleDb.Dispose()
                    Funciones_Globales.rushSK.Destruir()
                Else
                    OdbConnection.CreaConnection(FrmPrincipal.PRutaEmpresa, OdbConnection.sTipoSistema)

                End If
            Else
                'no hace nada
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        If OdbConnection.bIniciaSDK = False Then
            If OdbConnection.bFrmEmpresa = False Then

            End If
        End If

        ' Closes without opening a company, and the value 0 makes the HandleDestroyed handler do
        ' nothing.
        bInicializaPri = 0
        Me.Close()

    End Sub

    Private Sub FrmGen001_Empresas_Closed(sender As Object, e As EventArgs) Handles Me.Closed
    End Sub
End Class
