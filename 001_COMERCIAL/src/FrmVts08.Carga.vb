' Prepares the order-capture form when it loads and disposes it when its window handle is
' destroyed. Loading connects to the process database to read the user's key, then reconnects to
' the company database for everything else. From there it reads decimal settings, the order
' concept, the next folio, series and tax rate, all branching on sTipoSistema between three table
' layouts (mgw, adm and eng tables). If concept permissions are enabled but only the default
' concept 2 is found, it shows a message and leaves the form uninitialized.
Imports COMERCIAL.ClassProveedores

Partial Public Class FrmVts08
    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

#End Region

    ''' <summary>
    ''' Exposes the datos list itself rather than a copy, so callers see and share its contents.
    ''' </summary>
    Public ReadOnly Property _datos As List(Of ClsCaracteristicas)
        Get
            Return datos
        End Get
    End Property

    Private Sub Frmvts08_HandleDestroyed(ByVal sender As Object, ByVal e As EventArgs) Handles Me.HandleDestroyed
        If sTipoSistema = "AdminPAQ" Then
        Else
        End If

        ' Disposes the form once its handle is gone, unless disposal is already in progress.
        If Not Disposing Then Dispose()
    End Sub
    Private Sub Frmvts08_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sRutaEmpresa As String = FrmPrincipal.PRutaEmpresa
        Dim sRutaProceso As String
        If sTipoSistema = "AdminPAQ" Then
            ' Mid is 1-based and its third argument is a length, so this takes up to LastIndexOf
            ' characters starting at the 14th character of the company path.
            sRutaProceso = Mid(sRutaEmpresa, 14, sRutaEmpresa.LastIndexOf("\"))
        Else
            If sTipoSistema = "LORLEREL I COMERCIAL" Then
                sRutaProceso = "CompacWAdmin"
            Else
                sRutaProceso = sRutaEmpresa
            End If
        End If

        idDir = 0
        textGrid = ""
        ' The user's key lives in the process database, so the connection is opened there first.
        CreaConnection(sRutaProceso, sTipoSistema)
        claveUser = IClsDevuelveDts.DevuelveValor("clave", "tbl00001tk", "where iduser=" & FrmPrincipal.Usuario, "S").Trim
        ' Reconnects to the company database; every later query in this method depends on this
        ' switch happening after the key lookup.
        CreaConnection(sRutaEmpresa, sTipoSistema)

        If sTipoSistema = "AdminPAQ" Then
            decCantidad = IClsDevuelveDts.DevuelveValor("Cdecimal01", "mgw10000", "", "S").Trim
            decPrecio = IClsDevuelveDts.DevuelveValor("Cdecimal02", "mgw10000", "", "S").Trim
            decTipoCa = IClsDevuelveDts.DevuelveValor("Cdecimal04", "mgw10000", "", "S").Trim
        Else
            If sTipoSistema = "LORLEREL I COMERCIAL" Then
                decCantidad = IClsDevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S").Trim
                decPrecio = IClsDevuelveDts.DevuelveValor("CDECIMALESPRECIOVENTA", "admParametros", "", "S").Trim
                decTipoCa = IClsDevuelveDts.DevuelveValor("CDECIMALESTIPOSCAMBIO", "admParametros", "", "S").Trim

            Else
                decCantidad = IClsDevuelveDts.DevuelveValor("Value", "engParameter", "where [Key] = 'DocSalesUnitPriceDecimals'", "S").Trim
                decPrecio = IClsDevuelveDts.DevuelveValor("Value", "engParameter", "where [Key] = 'DocSalesUnitPriceDecimals'", "S").Trim
                decTipoCa = IClsDevuelveDts.DevuelveValor("Value", "engParameter", "where [Key] = 'DocSalesUnitPriceDecimals'", "S").Trim

            End If
        End If

        idPedido = 40
        ' listaPre is compared with "T" at the end of Load to decide whether the cursor is placed
        ' in the grid.
        listaPre = IClsDevuelveDts.DevuelveValor("Validar", "tblconfiguraciontk", "WHERE ident = 18", "S")
        Dim dtsPed As DataTable = Nothing
        'VALIDACION DE CONCEPTO ACTIVADA EN LA CONFIGURACION GENERAL=========
        Dim conceptoV As String

        ' When concept permissions are enabled for order documents, the concept comes from the
        ' user's assignment instead of the default concept 2.
        conceptoV = IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=68 and ctipodoc=102", "B")
        If sTipoSistema = "AdminPAQ" Then
            If conceptoV = "True" Then
                Dim conceptoT As String = IClsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1001", "S").Trim()
                ' DevuelveValor yields the text "NULL" when there is no value, so a user with no
                ' assignment leaves dtsPed as Nothing.
                If (conceptoT <> "NULL") Then

                    If conceptoT.Contains(",") Then
                        Dim respuestas As String = conceptoT
                        Dim vectorNombre() As String

                        ' When the user has several concepts separated by commas, only the first
                        ' entry is used.
                        vectorNombre = respuestas.Split(",")

                        ' In the mgw layout the first entry is matched as a concept code, with
                        ' quotes doubled for the SQL literal.
                        dtsPed = IClsDevuelveDts.DevuelveDTS("cidconce01,ccodigoc01,cnombrec01", "mgw10006", "WHERE ccodigoc01='" & vectorNombre(0).Replace("'", "''") & "'", 1).Tables(0)

                    Else
                        dtsPed = IClsDevuelveDts.DevuelveDTS("cidconce01,ccodigoc01,cnombrec01", "mgw10006", "WHERE ccodigoc01='" & conceptoT.Replace("'", "''") & "'", enuDatosPedido).Tables(0)

                    End If
                End If
            Else
                dtsPed = IClsDevuelveDts.DevuelveDTS("cidconce01,ccodigoc01,cnombrec01", "mgw10006", "WHERE cidconce01=2", enuDatosPedido).Tables(0)
            End If
            ' Fields are filled only when a row came back, so a missing concept leaves iIdConcep
            ' and the text boxes as they were.
            If dtsPed IsNot Nothing AndAlso dtsPed.Rows.Count > 0 Then
                iIdConcep = dtsPed(0)(0)
                txtConcepto.Text = dtsPed(0)(1)
                txtDesConcep.Text = dtsPed(0)(2)
            End If
        Else

            If conceptoV = "True" Then
                Dim conceptoT As String = IClsDevuelveDts.DevuelveValor("clave", "tblconceptostk", "where ident=" & FrmPrincipal.Susuario & " and ctipodoc=1001", "S").Trim()
                If (conceptoT <> "NULL") Then

                    If conceptoT.Contains(",") Then
                        Dim respuestas As String = conceptoT
                        Dim vectorNombre() As String

                        vectorNombre = respuestas.Split(",")

                        ' In the adm layout the first list entry is matched as a numeric id
                        ' through Val, which turns non-numeric text into 0.
                        dtsPed = IClsDevuelveDts.DevuelveDTS("CIDCONCEPTODOCUMENTO,CCODIGOCONCEPTO,CNOMBRECONCEPTO", "admConceptos", "WHERE CIDCONCEPTODOCUMENTO=" & Val(vectorNombre(0)), 1).Tables(0)
                    Else
                        dtsPed = IClsDevuelveDts.DevuelveDTS("CIDCONCEPTODOCUMENTO,CCODIGOCONCEPTO,CNOMBRECONCEPTO", "admConceptos", "WHERE CCODIGOCONCEPTO='" & conceptoT.Replace("'", "''") & "'", 1).Tables(0)
                    End If
                End If
            Else
                dtsPed = IClsDevuelveDts.DevuelveDTS("CIDCONCEPTODOCUMENTO,CCODIGOCONCEPTO,CNOMBRECONCEPTO", "admConceptos", "where CIDCONCEPTODOCUMENTO=2", enuDatosPedidoC).Tables(0)
            End If
            If dtsPed IsNot Nothing AndAlso dtsPed.Rows.Count > 0 Then
                iIdConcep = dtsPed(0)(0)
                txtConcepto.Text = dtsPed(0)(1)
                txtDesConcep.Text = dtsPed(0)(2)
            End If
        End If
        'FIN DE LA VALIDACION DE CONCEPTO
        If conceptoV = "True" AndAlso iIdConcep = 2 Then
            ' Ends loading here with only a warning. The checks that follow must therefore run
            ' only after a user-specific concept was actually resolved.
            MsgBox("Tienes activada la casilla de Activar permisos sin asignar ningun usuario al concepto de pedidos... " + _
           "Favor de configurar esta opción de forma correcta dirigiendose a la opción Configuración general en el apartado Permisos por conceptos")
        Else
            inicializaConcepto()
            ' Reads the same configuration row as listaPre but as a Boolean; when it is set, the
            ' price column becomes editable.
            Dim conceptoU As Boolean = CBool(IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident = 18", "B"))
            If conceptoU = True Then
                Cprecio.ReadOnly = False
            End If
            IClsConfiguraControl.InicializaForm(Me, "Pedidos")
            BackColor = SystemColors.Control
            ICLSllenaControl.Mensaje(LblInfo, picMensajes, "")

            ' Uses the server's date rather than the local clock, so the order date matches the
            ' database.
            dtpFechaPed.Value = ICLSLlenaControl.FechaServer()

            Dim sEspacio = Space(15)


            If sTipoSistema = "AdminPAQ" Or sTipoSistema = "LORLEREL I COMERCIAL" Then
                Dim folio As Long
                ' In the mgw and adm layouts the SDK assigns the next folio from the concept code
                ' shown in txtConcepto, so this must run after the concept is filled.
                folio = iClsFuncionesSDK.obtenFolio(txtConcepto.Text)
                txtFolio.Text = folio
            Else
                ' Takes the highest purely numeric folio for document type 40 in the current
                ' company and adds 1, or 1 if there is none. For example, folios "7", "12" and
                ' "A3" give 13, because "A3" is excluded.
                Dim folio As Long = IClsDevuelveDts.DevuelveValor("Case When MAX(CAST(Folio As Int)) IS NULL Then 1 Else MAX(ISNULL(CAST(Folio As Int), 0)) + 1 End As folio", "docDocument", "Where Folio NOT LIKE '%[a-z]%' and ISNUMERIC(Folio) = 1 and DocumentTypeID = 40 and OwnedBusinessEntityID = " & iIdEmpresa, "S").Trim
                txtFolio.Text = folio
            End If
            If sTipoSistema = "AdminPAQ" Then

                Txtserie.Text = IClsDevuelveDts.DevuelveValor("Cseriepo01", "mgw10006", "WHERE ccodigoc01='2'", "S").Trim

                ' Turns the "NULL" text into an empty series.
                If Txtserie.Text = "NULL" Then
                    Txtserie.Text = ""
                End If
                iva = IClsDevuelveDts.DevuelveValor("Cimpuesto1", "Mgw10000", "", "S")
            Else

                If sTipoSistema = "LORLEREL I COMERCIAL" Then
                    Txtserie.Text = IClsDevuelveDts.DevuelveValor("CSERIEPOROMISION", "admConceptos", "WHERE CCODIGOCONCEPTO='2'", "S").Trim
                    If Txtserie.Text = "NULL" Then
                        Txtserie.Text = ""
                    End If
                    iva = IClsDevuelveDts.DevuelveValor("CIMPUESTO1", "admParametros", "", "S")
                Else
                    ' In the eng layout the series comes from the folio settings of module 967 for
                    ' the current company.
                    Dim str_serie As String = IClsDevuelveDts.DevuelveValor("Serie", "engDocumentFolio", "Where ModuleID = 967 and OwnedBusinessEntityID = " & iIdEmpresa, "S").Trim
                    Txtserie.Text = IIf(str_serie = "NULL", "", str_serie)
                    ' Uses the tax percentage of the first item of the tax type marked as default.
                    iva = IClsDevuelveDts.DevuelveValor("top 1 tti.TaxPerc", "engTaxType tt inner join engTaxTypeItem tti on tt.TaxTypeID = tti.TaxTypeID", "Where tt.DefaultTax = 1", "S")
                End If
            End If
            ' Adds the first empty line, which ubicarCelda later targets when price lists are not
            ' in use.
            DgvPedidos.Rows.Add()
            cmbFiltro.Items.Add("Todos")
            cmbFiltro.Items.Add("Ventas")
            cmbFiltro.Items.Add("Tesoreria")
            cmbFiltro.Items.Add("Planeación")
            cmbFiltro.Items.Add("Embarques")
            cmbFiltro.Text = "Todos"
            LblEdo.Text = ""

            Dim ttDatos As New ToolTip()
            With ttDatos
                .IsBalloon = True
                .ToolTipIcon = ToolTipIcon.Info
                .ToolTipTitle = "LORLEREL i® Producción"
                .AutomaticDelay = 500
                .InitialDelay = 100
                .SetToolTip(btnRef, "Referencias,Observaciones y Textos Extras")
                .SetToolTip(btnDir, "Datos y Dirección de Envío")
                .SetToolTip(btnCred, "Configuraciones LORLEREL i® COMERCIAL")
                .SetToolTip(btnDivProd, "División por capacidad..." & vbCr & "Secciona un producto en diferentes partidas")
            End With
            ' Tax and total boxes start from zero so the totals have numeric text to work with
            ' before any line is captured.
            txtImp1.Text = "0"
            txtImp2.Text = "0"
            txtImp3.Text = "0"

            txtSub.Text = "0.00"
            txtDesc.Text = "0.00"
            txtIva.Text = "0.00"
            txtTotal.Text = "0.00"
            ' Places the cursor on the new grid line only when the setting read into listaPre is
            ' not "T".
            If listaPre <> "T" Then
                ubicarCelda(1, 1)
            End If

        End If
    End Sub

End Class
