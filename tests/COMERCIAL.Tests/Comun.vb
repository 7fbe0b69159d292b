Imports System.Reflection

' Lo que comparten las pruebas: abrir la empresa demo del SQL Server suplente como lo hace el inicio
' del programa, y llegar a los miembros privados de las formas.
Module Comun
    ' Un error del servidor X (BadWindow: la forma que se desecha en su HandleDestroyed destruye dos veces su
    ' ventana al cerrar su ShowDialog) llega dentro de la siguiente llamada a libX11, que llama ahí a su
    ' manejador. El de Mono (XplatUIX11.HandleError) escribe una traza que puede lanzar; la excepción cruza
    ' libX11 y deja su lista de hilos en error apuntando a una pila ya libre: la siguiente llamada a X cae,
    ' se cuelga o corrompe el montículo. Las pruebas ignoran esos errores con un manejador que no lanza.
    Private Delegate Function ManejadorErrorX(pantalla As IntPtr, evento As IntPtr) As Integer
    Private Declare Function XSetErrorHandler Lib "libX11" (manejador As ManejadorErrorX) As IntPtr
    Private ReadOnly ignoraErrorX As ManejadorErrorX = Function(pantalla, evento) 0

    Sub New()
        Application.DoEvents()   ' arranca el controlador X de Mono, que pone su manejador; éste lo sustituye
        XSetErrorHandler(ignoraErrorX)
    End Sub

    Sub AbreEmpresaDemo()
        OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL"
        OdbConnection.sInstancia = InstanciaSuplente()
        OdbConnection.sUsuario = "sa"
        OdbConnection.sPassword = "sa"
        OdbConnection.sBaseDatos = "adEmpresaDemo"
        Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.PRutaEmpresa = "adEmpresaDemo"
        ' El usuario sembrado (1, ADMINISTRADOR), como lo deja FrmAcceso al entrar con la clave admin.
        Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.Usuario = 1
        Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.Susuario = "1"
        Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.SNomusuario = "ADMINISTRADOR"
        ' Como al iniciar el programa (FrmPrincipal.IniciaSesion): la licencia del módulo Funciones_Globales, una forma,
        ' se crea en el hilo de la interfaz y no en el primer proceso en segundo plano que use el módulo.
        Dim licencia As Object = Funciones_Globales.rush
        Call New ClsGeneraTablas().GeneraTablaComercial("adEmpresaDemo")
        OdbConnection.CreaConnection("adEmpresaDemo", OdbConnection.sTipoSistema)
        ' Como al abrir la empresa: las filas pendientes de tblActualiza (permisos, configuración por omisión).
        Call New ClsGeneraTablas().verifica_datos("General")
        ' Cada prueba empieza con una búsqueda F3 nueva (la instancia por omisión de la prueba anterior queda cerrada).
        Global.COMERCIAL.My.MyProject.Forms.FrmGen002_Busquedas = Nothing
    End Sub

    ' El SQL Server suplente en 127.0.0.1, con su puerto si no es el 1433 (SQLSERVER_PUERTO, como en stubs/sqlserver/start.sh).
    Function InstanciaSuplente() As String
        Return "127.0.0.1" & If(Environ("SQLSERVER_PUERTO") = "", "", "," & Environ("SQLSERVER_PUERTO"))
    End Function

    ' Espera (con los mensajes de las formas corriendo) a que se cumpla la condición, hasta 30 s.
    Sub Espera(listo As Func(Of Boolean))
        Dim limite As Date = Now.AddSeconds(30)
        Do Until listo() OrElse Now > limite
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Deja correr los mensajes de las formas (y sus procesos en segundo plano) el tiempo dado.
    Sub Pausa(segundos As Double)
        Dim fin As Date = Now.AddSeconds(segundos)
        While Now < fin
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub

    Function Llama(obj As Object, metodo As String, ParamArray args As Object()) As Object
        Return obj.GetType().GetMethod(metodo, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(obj, args)
    End Function

    ' Los controles WithEvents son propiedades; las listas, campos.
    Function Campo(obj As Object, nombre As String) As Object
        Dim banderas As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim propiedad As PropertyInfo = obj.GetType().GetProperty(nombre, banderas)
        If propiedad IsNot Nothing Then Return propiedad.GetValue(obj)
        Return obj.GetType().GetField(nombre, banderas).GetValue(obj)
    End Function

    Sub Asigna(obj As Object, campo As String, valor As Object)
        obj.GetType().GetField(campo, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(obj, valor)
    End Sub

    ' Una forma sin su diseño (no corre su constructor), para las que no se arman en Mono.
    Function SinDiseno(Of T As Form)() As T
        Dim frm As T = CType(Runtime.Serialization.FormatterServices.GetUninitializedObject(GetType(T)), T)
        GC.SuppressFinalize(frm)
        Return frm
    End Function

    Function Sql(texto As String, ParamArray valores As Object()) As DataTable
        Return ClsFuncionesTK.ConsultaParametros(texto, valores)
    End Function
    ' El texto de un aviso modal (MsgBox) de Mono; si no lo expone, su título.
    Function TextoDelAviso(f As Form) As String
        Dim texto = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(texto Is Nothing, f.Text, CStr(texto.GetValue(f)))
    End Function

    ' Cierra los avisos modales (MsgBox) y guarda su texto; un error atrapado por la forma aparece aquí.
    Function CierraAvisos(avisos As List(Of String)) As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   ' Una pregunta que un ContestaSi aún espera es suya.
                                   If f.GetType().Name.Contains("MessageBox") AndAlso Not (BotonSi(f) IsNot Nothing AndAlso esperanPregunta.Any(Function(c) c.Enabled)) Then
                                       avisos.Add(TextoDelAviso(f))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ' Como el usuario en el diálogo Abrir de Mono (CommonDialog+DialogForm): teclea la carpeta del archivo y
    ' pulsa Abrir (la última carpeta del diálogo, guardada en ~/.mono, puede ya no existir), luego la ruta
    ' del archivo y Abrir.
    Function EligeArchivo(archivo As String) As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               Dim f As Form = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.GetType().Name = "DialogForm" AndAlso x.Visible)
                               If f Is Nothing Then Exit Sub
                               t.Stop()
                               Dim dialogo As Object = f.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(f)
                               Dim campo = Function(nombre As String) GetType(FileDialog).GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialogo)
                               For Each ruta As String In {IO.Path.GetDirectoryName(archivo), archivo}
                                   CType(campo("fileNameComboBox"), ComboBox).Text = ruta
                                   CType(campo("openSaveButton"), Button).PerformClick()
                               Next
                           End Sub
        t.Start()
        Return t
    End Function

    ' Corre una prueba con la cultura del programa (fechas dd/MM/yyyy).
    Sub EnCulturaMx(prueba As Action)
        Dim cultura As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("es-MX")
        Try
            prueba()
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = cultura
        End Try
    End Sub

    ' Contesta "Sí" (Yes) al primer aviso modal que pregunte y guarda su texto.
    Function ContestaSi(avisos As List(Of String)) As Timer
        Dim t As New Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If f.GetType().Name.Contains("MessageBox") Then
                                       Dim si As Button = BotonSi(f)
                                       If si Is Nothing Then Continue For
                                       t.Stop()
                                       avisos.Add(TextoDelAviso(f))
                                       si.PerformClick()
                                   End If
                               Next
                           End Sub
        esperanPregunta.Add(t)
        t.Start()
        Return t
    End Function

    Private ReadOnly esperanPregunta As New List(Of Timer)

    Private Function BotonSi(f As Form) As Button
        Return f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text.Replace("&", "") = "Yes" OrElse b.Text.Replace("&", "") = "Sí")
    End Function

    ' Los reportes salen bajo C:\ReportesProduccion, relativo a la carpeta actual: el trabajo corre con la
    ' carpeta actual en una carpeta temporal propia, que debe quedar con un solo libro del patrón y su PDF;
    ' revisa lee ese libro. La carpeta se borra al final.
    Sub LibroDelReporte(carpeta As String, patron As String, trabajo As Action, revisa As Action(Of ClosedXML.Excel.XLWorkbook))
        carpeta = IO.Path.Combine(IO.Path.GetTempPath(), carpeta)
        IO.Directory.CreateDirectory(carpeta)
        Dim anterior As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = carpeta
        Try
            trabajo()
            Dim libros As String() = IO.Directory.GetFiles(carpeta, patron & ".xlsx", IO.SearchOption.AllDirectories)
            Xunit.Assert.Single(libros)
            Xunit.Assert.Single(IO.Directory.GetFiles(carpeta, patron & ".pdf", IO.SearchOption.AllDirectories))
            Using libro As New ClosedXML.Excel.XLWorkbook(libros(0))
                revisa(libro)
            End Using
        Finally
            Environment.CurrentDirectory = anterior
            IO.Directory.Delete(carpeta, True)
        End Try
    End Sub

    ' Como el usuario: la opción "nombre" del menú principal abre su forma (modal); con ella abierta corre
    ' el trabajo y la cierra. Los avisos se cierran y guardan; un fallo del trabajo se vuelve a lanzar.
    ' Entre opciones del mismo nombre (un permiso) elige la del texto dado; la forma es la que la opción abre
    ' (modal), no otra de su clase que otra prueba dejó oculta.
    Sub EnLaOpcion(Of T As Form)(nombre As String, avisos As List(Of String), trabajo As Action(Of T), Optional texto As String = Nothing)
        Dim opcion As ToolStripMenuItem = Global.COMERCIAL.My.MyProject.Forms.FrmPrincipal.tsmPrincipal.Items.OfType(Of ToolStripMenuItem)().
            SelectMany(Function(g) g.DropDownItems.OfType(Of ToolStripMenuItem)()).First(Function(i) i.Name = nombre AndAlso (texto Is Nothing OrElse i.Text = texto))
        Dim hecho As Boolean = False, falla As Exception = Nothing
        Using abre As New Timer With {.Interval = 300}
            AddHandler abre.Tick, Sub()
                                        Dim frm As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible AndAlso f.Modal)
                                        If frm Is Nothing Then Exit Sub
                                        abre.Stop()
                                        Try
                                            trabajo(frm)
                                        Catch ex As Exception
                                            falla = ex
                                        End Try
                                        If Not frm.IsDisposed Then frm.Close()
                                        hecho = True
                                    End Sub
            Using c As Timer = CierraAvisos(avisos)
                abre.Start()
                opcion.PerformClick()
                Espera(Function() hecho)
            End Using
        End Using
        If falla IsNot Nothing Then Throw falla
        Xunit.Assert.True(hecho, "la opción " & nombre & " no abrió " & GetType(T).Name & ": " & String.Join(" | ", avisos))
    End Sub

    ' En la búsqueda F3 (FrmGen002_Busquedas) elige el renglón del código, como el usuario; si en
    ' 5 s no aparece, anota lo que hay y cierra la búsqueda.
    Function EligeEnBusqueda(codigo As String, avisos As List(Of String)) As Timer
        Dim t As New Timer With {.Interval = 200}
        Dim vueltas As Integer = 0
        AddHandler t.Tick, Sub()
                               Dim f As FrmGen002_Busquedas = Application.OpenForms.OfType(Of FrmGen002_Busquedas)().FirstOrDefault()
                               If f Is Nothing OrElse Not f.Visible Then Exit Sub
                               Dim grid As DataGridView = CType(Campo(f, "ContieneDat"), DataGridView)
                               Dim fila = grid.Rows.Cast(Of DataGridViewRow).FirstOrDefault(Function(r) CStr(r.Cells(0).Value).Trim = codigo)
                               vueltas += 1
                               If fila Is Nothing AndAlso vueltas < 25 Then Exit Sub
                               t.Stop()
                               If fila Is Nothing Then
                                   avisos.Add("búsqueda sin " & codigo & ": " & grid.Rows.Count & " renglones")
                                   f.Close()
                                   Exit Sub
                               End If
                               grid.CurrentCell = fila.Cells(0)
                               Llama(f, "SeleccionaRegistro")
                               ' Si un error la deja abierta tras elegir, se anota y se cierra para que la prueba siga y falle.
                               If f.Visible Then avisos.Add("la búsqueda quedó abierta") : f.DialogResult = DialogResult.Cancel
                           End Sub
        t.Start()
        Return t
    End Function

    ' Como al teclear: cada tecla pasa por el KeyPress de la forma y entra sólo si éste no la rechaza.
    Sub Teclea(frm As Form, manejador As String, caja As TextBox, texto As String)
        caja.Clear()
        For Each c As Char In texto
            Dim tecla As New KeyPressEventArgs(c)
            Llama(frm, manejador, caja, tecla)
            If Not tecla.Handled Then caja.AppendText(c)
        Next
    End Sub
End Module
