''' <summary>
''' Ventana principal: menú por permisos (los Name de los elementos son los idacceso de
''' tblaccesostks), accesos directos tst1…tst8 y los datos del usuario y la empresa abiertos.
''' </summary>
Public Class FrmPrincipal
    Inherits System.Windows.Forms.Form

    Public Property PRutaEmpresa As String = ""
    Public Property PNomEmpresa As String = ""
    Public Property PIdEmpresa As String = ""
    Public Usuario As Integer
    Public Susuario As String = ""
    Public SNomusuario As String = ""
    Public Email1 As String = ""
    Public bole(7, 2) As String
    Private ReadOnly aem As New ClsAEM

    Friend WithEvents tsmPrincipal As New MenuStrip
    Friend WithEvents tsAccesos As New ToolStrip
    Friend WithEvents pnlIndicador As New Panel
    Friend WithEvents tst1 As New ToolStripButton, tst2 As New ToolStripButton, tst3 As New ToolStripButton, tst4 As New ToolStripButton
    Friend WithEvents tst5 As New ToolStripButton, tst6 As New ToolStripButton, tst7 As New ToolStripButton, tst8 As New ToolStripButton
    Friend M20001, M21002, M21003, M21004, M21005, M21017, M32002, M32004, M41003, M42002, M44002, M44003, M44004, M44005, M44008, M44011, M50004, M50005, M50007, M50009, M50026, M50033 As ToolStripMenuItem

    ' Menú: "grupo|Name|texto|forma[|variante]"; una línea "grupo|Name|texto" abre el grupo.
    Private ReadOnly opcionesMenu As String() = {
        "G|M10000|Ventas", "I|M10001|Pedido|FrmVts08", "I|M10002|Estado de Pedidos|FrmGen05", "I|M10003|Pedidos Pendientes por Entregar|FrmGen10",
        "I|M10004|Liberación de Pedido Ventas|FrmVts01", "I|M10005|Cerrar Pedidos|FrmVts02", "I|M10006|Envíos Parciales de Producto|FrmVts03",
        "I|M32002|Cambio de precios|FrmVts05", "I|M50005|Facturación|FrmVts07|Facturas", "I|M10007|Elaboración de Remisiones|FrmVts07|Remisiones",
        "I|M10008|Calendario de producción por pedidos|FrmGen13", "I|M10009|Tesoreria|FrmTes01",
        "I|M21004|Cotizaciones", "I|M21005|Contratos", "I|M42002|Emitir cheque",
        "G|M20000|Compras", "I|M20001|Órden de compra|FrmCmp01", "I|M20002|Liberación de MRP|FrmCmp02", "I|M50004|Devolución de compras", "I|M50007|Valorar entrada por compra",
        "G|M30000|Planeación", "I|M30001|Asignación de Recursos|FrmPln02", "I|M30002|Pizarron Electrónico|FrmPln03", "I|M32004|Orden de producción|FrmPln06",
        "I|M30003|Pedidos Agrupados|FRMPLN04", "I|M30004|Agrupación de Órdenes de Producción|FRMPLN05", "I|M30005|Bitacora de Producción|FrmGen09",
        "I|M30006|Consulta de lotes de producción|FrmGen03", "I|M30007|Proceso avance Órdenes de producción|FrmGen28", "I|M30008|Visualizador gráfico|FrmGen29", "I|M30009|Servicios de la orden de producción|FrmGen29_servicios",
        "G|M40000|Almacén", "I|M40001|Salidas|FrmAmp01|Salida", "I|M40002|Entradas|FrmApt01|Entrada", "I|M40003|Devoluciones|FrmApt01|Devolucion",
        "I|M40004|Sustitución de M.P|FrmAmp02", "I|M40005|Autorizar Excedentes M.P/P.T|FrmAmp04", "I|M40006|Sustitución de Mezclas|FrmAmp03",
        "I|M40007|Sustitutos múltiples|FrmAmp05", "I|M40008|Movimientos en automático|FrmAlm05", "I|M40009|Distribución de Inventario ->>Salidas|FrmAlm06",
        "I|M40010|Distribución de Inventario ->>Entradas por devolución|FrmAlm07", "I|M40011|Modificación seguimiento Producción|FrmAlm03", "I|M40012|Cargar Inventario Por lote|FrmGen01",
        "I|M44002|Entrada por compras", "I|M44003|Salida por ventas", "I|M44004|Salida por devolución", "I|M44005|Entrada por devoluciones ventas",
        "I|M44011|Anexar Producto", "I|M50026|Entrada por inventario inicial", "I|M50009|Importar desde excel", "I|M21002|Crear una partida Kárdex mayor a cero",
        "I|M21003|Saldos mayor a cero", "I|M21017|Inventarios",
        "G|M45000|Embarques", "I|M45001|Hoja de Embarques|FrmEmb01", "I|M45002|Unidades de Embarques|FrmEmb03",
        "G|M50000|Ingeniería", "I|M50001|Procesos|FrmIng11", "I|M50002|Operaciones|FrmIng03", "I|M50003|Centros de trabajo|FrmIng02", "I|M50006|Grupos|FrmIng04",
        "I|M50008|Ciclos de producción|FrmIng05", "I|M50010|Factor de conversión|FrmIng08", "I|M50011|Materia prima por estructura|FrmIng15",
        "I|M50012|Simulación de Lista de Materiales|FrmIng13", "I|M50013|Catálogo de Características|FrmIng17", "I|M50014|Relación de productos con la operación integradora|FrmIng18",
        "I|M50015|Productos con y sin estructura|FrmIng20", "I|M50016|Marbetes|FrmIng21", "I|M50033|Catálogo de Fórmulas|FrmIng23", "I|M50017|Implosión lista de materiales|FrmIng24",
        "G|M60000|Costos", "I|M60001|Simulador|FrmCos01", "I|M60002|Prorrateo de gasto extra|FrmCos08", "I|M44008|Cierre de orden de producción por recosteo|frmCos09",
        "I|M60003|Distribución de gastos por factor|FrmCos10", "I|M60004|Cálculo del costo mensual por clasificación|FrmCos12",
        "I|M60005|Gastos Ind. de fabricación|FrmCos13|GIF", "I|M60006|Mano de obra directa|FrmCos13|MOD", "I|M60007|Asignación de gastos a los centros de costo|FrmCos14",
        "I|M60008|Centro de costo producción|FrmCos15|PROD", "I|M60009|Centro de costo servicio|FrmCos15|SERV",
        "G|M70000|Destajo", "I|M70001|Actividades|FrmGen20", "I|M70002|Asignación de cupones a Operarios|FrmGen22", "I|M70003|Calendario de semanas destajo|FrmGen24",
        "I|M70004|Cupón productivo|FrmIng22", "I|M70005|Configuración de etiqueta|FrmEti01",
        "G|M75000|Reportes", "I|M75001|Consumos por Órdenes de producción|FrmRpCos01", "I|M75002|Prorrateo por orden|FrmRpCos02", "I|M75003|Cierre de Órdenes de Producción por recosteo|frmRptCopper",
        "I|M75004|Nómina General|FrmRptDsj01|Nómina General", "I|M75004|Nómina por Operario|FrmRptDsj01|Nómina por Operario",
        "I|M75005|Nómina diaria|FrmRptDsj03", "I|M75006|Reporte Eficiencias y Pago|FrmRpDsj07",
        "I|M75007|Marbetes por orden|FrmRptIng21", "I|M75008|Reporte Kárdex Global|FrmRptIng22", "I|M75009|Órdenes de producción para seguimiento|FrmRptIng24",
        "I|M75010|Explosión de Órdenes de producción masiva|FrmRptPnl01", "I|M75011|Reporte de estatus|FrmRpEst02",
        "G|M80000|Configuración", "I|M80001|Configuraciones especiales|FrmCng01", "I|M80002|Usuarios|FrmGen07", "I|M80003|Configuración General|FrmGen08",
        "I|M80004|Permisos|FrmCng00", "I|M80005|Accesos Directos|MenuPrinovio", "I|M80006|Dias no laborales|FrmRh01", "I|M41003|Control de Procesos|FrmCng01",
        "G|M85000|Utilerías", "I|M85001|Saldo Cero|FrmGen23", "I|M85002|Migración de catálogos|FrmUti02", "I|M85003|Validación de movimientos|FrmUti01",
        "I|M85004|Validación de pedidos|FrmUti03", "I|M85005|Monitor de máximos y mínimos|FrmRpAlm02", "I|M85006|Abrir empresa|FrmGen001_Empresas",
        "G|M90000|Ayuda", "I|M90001|Acerca de...|FrmGen17", "I|M90002|Acerca de|FrmGen12", "I|M90003|Novedades de la versión|FrmGen30",
        "G|M99000|Salir"}

    Public Sub New()
        ' Un error que ningún manejador atrapa se avisa como lo hacen los manejadores del programa y la pantalla sigue abierta.
        AddHandler Application.ThreadException, Sub(s, e) MsgBox(e.Exception.Message)
        Text = "LORLEREL i® PRODUCCION"
        WindowState = FormWindowState.Maximized
        Dim grupo As ToolStripMenuItem = Nothing
        For Each linea As String In opcionesMenu
            Dim p As String() = linea.Split("|"c)
            Dim item As New ToolStripMenuItem(p(2)) With {.Name = p(1), .Tag = If(p.Length > 3, p(3), "") & If(p.Length > 4, "|" & p(4), "")}
            If p(0) = "G" Then
                grupo = item
                tsmPrincipal.Items.Add(item)
            Else
                grupo.DropDownItems.Add(item)
            End If
            Dim campo = GetType(FrmPrincipal).GetField(p(1), Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase)
            If campo IsNot Nothing Then campo.SetValue(Me, item)
            AddHandler item.Click, AddressOf OpcionMenu_Click
        Next
        tsAccesos.Items.AddRange(New ToolStripItem() {tst1, tst2, tst3, tst4, tst5, tst6, tst7, tst8})
        pnlIndicador.Visible = False
        pnlIndicador.Dock = DockStyle.Bottom
        pnlIndicador.Height = 8
        Controls.Add(pnlIndicador)
        Controls.Add(tsAccesos)
        Controls.Add(tsmPrincipal)
        MainMenuStrip = tsmPrincipal
    End Sub

    ''' <summary>Abre la forma de la opción (si está en el programa) como ventana modal.</summary>
    Private Sub OpcionMenu_Click(sender As Object, e As EventArgs)
        Dim item As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        If item.Name = "M99000" Then
            Close()
            Exit Sub
        End If
        Dim p As String() = CStr(item.Tag).Split("|"c)
        If p(0) = "" Then Exit Sub
        Dim variante As String = If(p.Length > 1, p(1), "")
        Select Case variante
            Case "Salida" : tipoMovimiento = "Salida" : bDevolucion = 0
            Case "Entrada" : tipoMovimiento = "Entrada" : bDevolucion = 1
            Case "Devolucion" : tipoMovimiento = "Devolucion" : bDevolucion = 1
            Case "Facturas", "Remisiones" : tipoMovimiento = variante
        End Select
        ' Una forma que falla al crearse, al cargarse o en un manejador avisa y deja el programa abierto;
        ' al cerrarse cualquier forma la ventana principal vuelve a estar habilitada (Mono puede dejarla deshabilitada).
        Try
            Dim frm As Form = AbreForma(p(0))
            If frm Is Nothing Then Exit Sub
            If p(0) = "FrmCos13" Then CallByName(frm, "sTipoGasto", CallType.Let, variante)
            If p(0) = "FrmCos15" Then CallByName(frm, "sTipoCentro", CallType.Let, variante)
            If p(0) = "FrmRptDsj01" Then CType(frm, FrmRptDsj01).lblTitulo.Text = variante
            frm.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Enabled = True
        ' Otra empresa abierta: el menú se ajusta a los permisos del usuario en ella.
        If p(0) = "FrmGen001_Empresas" And PRutaEmpresa <> "" Then ConfiguraPermisos()
    End Sub

    Private Sub FrmPrincipal_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sin sesión el programa termina; el cierre se difiere porque Mono no deja cerrar la forma dentro de Load,
        ' ni deshabilitada (así la deja FrmGen18, que se desecha en su propio clic).
        ' Una licencia rechazada pide Application.Exit, que en Mono ya desechó la forma: el programa termina sin mostrarla.
        If Not IniciaSesion() AndAlso Not IsDisposed Then Enabled = True : BeginInvoke(New MethodInvoker(AddressOf Close))
        If IsDisposed Then WindowState = FormWindowState.Normal
    End Sub

    ''' <summary>
    ''' Secuencia de inicio: tipo de sistema (FrmGen18 la primera vez), servidor SQL (FrmGen15 la
    ''' primera vez, en los tipos SQL), licencia (en AdminPAQ), acceso del usuario (FrmAcceso), empresa (FrmGen001_Empresas,
    ''' que crea sus tablas) y el menú por los permisos del usuario. False si el usuario sale.
    ''' </summary>
    Friend Function IniciaSesion() As Boolean
        Dim iRegistroAdminPaq As New RegistroAdminPaq
        If iRegistroAdminPaq.get_TipoSistema() = 1 Then
            FrmGen18.ShowDialog()
        Else
            OdbConnection.sTipoSistema = iRegistroAdminPaq.set_TipoSystem()
        End If
        If OdbConnection.sTipoSistema = "" Then Return False
        ' En AdminPAQ el inicio pasa por la licencia (Librerias.SL, que lee el registro de AdminPAQ) antes del acceso;
        ' si la rechaza, no da el servidor de los datos (y pide Application.Exit) y el programa termina.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Dim modulos As New Librerias.Modulos
            If Not rush.Verificar(modulos) OrElse modulos.Servidor = "" Then Return False
        End If

        If OdbConnection.sTipoSistema <> "AdminPAQ" Then
            If iRegistroAdminPaq.get_informacion_Produccion() = 0 Then
                FrmGen15.ShowDialog()
                If FrmGen15.sEstatus <> 1 Then Return False
                ' Lo guardado se lee de vuelta por donde lo lee el programa.
                iRegistroAdminPaq.get_informacion_Produccion()
            End If
        End If

        If FrmAcceso.ShowDialog() <> DialogResult.OK Then Return False

        FrmGen001_Empresas.ShowDialog()
        If PRutaEmpresa = "" Then Return False

        ' Mono puede dejar deshabilitada la ventana que fue dueña de varios diálogos modales seguidos.
        Enabled = True
        ConfiguraPermisos()
        ' Accesos directos de tksmenu en tst1…tst8, habilitados por los permisos del usuario.
        aem.StrRutaDatos = PRutaEmpresa
        aem.AgregaIconosBotones(tst1, tst2, tst3, tst4, tst5, tst6, tst7, tst8, bole)
        aem.BIconos(bole, tst1, tst2, tst3, tst4, tst5, tst6, tst7, tst8)
        aem.HabilitaBoton(tst1, tst2, tst3, tst4, tst5, tst6, tst7, tst8, Usuario, bole)
        Return True
    End Function

    Private Sub tst_Click(sender As Object, e As EventArgs) Handles tst1.Click, tst2.Click, tst3.Click, tst4.Click, tst5.Click, tst6.Click, tst7.Click, tst8.Click
        Try
            aem.ClicButtons(sender, bole)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Enabled = True
    End Sub

    ''' <summary>Habilita el menú según tblaccesostks del usuario en la empresa abierta.</summary>
    Friend Sub ConfiguraPermisos()
        Dim iCLSConfiguraControl As New CLSConfiguraControl
        iCLSConfiguraControl.configuraMenu(tsmPrincipal, Usuario)
    End Sub

    ''' <summary>Instancia por omisión de la forma nombrada (My.Forms), o Nothing si no está en el programa.</summary>
    Public Shared Function AbreForma(nombreForma As String) As Form
        If My.Forms.GetType().GetProperty(nombreForma, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.IgnoreCase) Is Nothing Then Return Nothing
        Return CType(CallByName(My.Forms, nombreForma, CallType.Get), Form)
    End Function
End Class
