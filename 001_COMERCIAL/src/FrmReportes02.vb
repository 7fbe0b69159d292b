' Collects a layout file name, named data sources and parameters, then applies them all to
' ReportViewer3 when the form loads. Every constructor appends a Logo parameter through
' addImagenLogo, and data or extra parameters must be added before the form is shown for Load to
' bind them. Load resets the viewer, sets path, sources and parameters, renders, removes Excel
' from the export choices and renders again. Any exception there raises OdbConnection.bErrorRep
' and closes the window.
Imports System.IO
Imports Microsoft.Reporting.WinForms

''' <summary>
''' Viewer window that loads a local report layout from the ReportesPRINOVIO folder beside the
''' executable, binds named data sources and parameters, and hides the Excel export option.
''' </summary>
Public Class FrmReportes02

    Public archivo As String
    Public dtts As Dictionary(Of String, IEnumerable) = New Dictionary(Of String, IEnumerable)
    Public listaParametros As List(Of ReportParameter) = New List(Of ReportParameter)
    Public Sub New(ByVal archivo As String)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        Me.archivo = archivo
        addImagenLogo("Logo")
    End Sub
    Public Sub New(ByVal archivo As String, ByVal dtts As Dictionary(Of String, IEnumerable))

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        Me.archivo = archivo
        Me.dtts = dtts
        addImagenLogo("Logo")
    End Sub
    ''' <summary>
    ''' The second source defaults to the name DtsReportes_dttImagen with a Nothing value, and
    ''' Dictionary.Add throws ArgumentException if nombreDt equals nombreDt1.
    ''' </summary>
    Public Sub New(ByVal archivo As String, ByVal nombreDt As String, ByVal dt As IEnumerable, Optional nombreDt1 As String = "DtsReportes_dttImagen", Optional dt1 As IEnumerable = Nothing)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        Me.archivo = archivo
        dtts.Add(nombreDt, dt)
        dtts.Add(nombreDt1, dt1)
        addImagenLogo("Logo")
    End Sub

    Public Sub setArchivo(ByVal archivo As String)
        Me.archivo = archivo
    End Sub
    Public Sub addIEnumerable(ByVal nombreDt As String, ByVal dt As IEnumerable)

        ' Dictionary.Add throws on a name already present, including one added by a constructor.
        dtts.Add(nombreDt, dt)

    End Sub
    Public Sub addParametros(ByVal nombreParam As String, ByVal valorParam As String)

        ' Appends without checking for the name, so use setParametros to change a value such as
        ' the Logo entry each constructor adds.
        listaParametros.Add(New ReportParameter(nombreParam, valorParam))

    End Sub

    Public Sub addImagenLogo(ByVal nombreParam As String)

        If (File.Exists(FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.bmp")) Then
            listaParametros.Add(New ReportParameter(nombreParam, "file:///" & FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.bmp"))
        ElseIf (File.Exists(FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.jpg")) Then
            listaParametros.Add(New ReportParameter(nombreParam, "file:///" & FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.jpg"))
        ElseIf (File.Exists(FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.png")) Then
            listaParametros.Add(New ReportParameter(nombreParam, "file:///" & FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.png"))
        ElseIf (File.Exists(FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.gif")) Then
            listaParametros.Add(New ReportParameter(nombreParam, "file:///" & FrmPrincipal.PRutaEmpresa & "\" & "logoEmpresa.gif"))
        Else
            listaParametros.Add(New ReportParameter(nombreParam, "file:///" & FrmPrincipal.PRutaEmpresa & "\" & "blanco.jpg"))
        End If
    End Sub
    Public Sub setIEnumerable(ByVal nombreDt As String, ByVal dt As DataTable)
    End Sub
    Public Sub setParametros(ByVal nombreParam As String, ByVal valorParam As String)
        ' Removing every entry with this name first keeps one value per parameter before the whole
        ' list is pushed to the viewer.
        listaParametros.RemoveAll(Function(p) p.Name = nombreParam)
        listaParametros.Add(New ReportParameter(nombreParam, valorParam))
        ReportViewer3.LocalReport.SetParameters(listaParametros)

    End Sub

    Private Sub FrmReportes02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Clears any earlier report definition and data sources before the new ones are bound.
            ReportViewer3.Reset()
            ReportViewer3.ProcessingMode() = ProcessingMode.Local
            Dim ruta As String = Application.StartupPath & "\ReportesPRINOVIO\"
            ReportViewer3.LocalReport.ReportPath = ruta & archivo
            ReportViewer3.LocalReport.EnableExternalImages = True
            For Each dt As KeyValuePair(Of String, IEnumerable) In dtts
                ' Each key must match a dataset name in the layout for the report to find its
                ' rows.
                ReportViewer3.LocalReport.DataSources.Add(New ReportDataSource(dt.Key, dt.Value))
            Next
            If listaParametros.Count > 0 Then
                ReportViewer3.LocalReport.SetParameters(listaParametros)
            End If

            ReportViewer3.RefreshReport()

            Dim reportInfo As LocalReport = ReportViewer3.LocalReport
            ' The extension named Excel has its private m_isVisible field set to False so it drops
            ' out of the viewer's export menu.
            Dim extensions As RenderingExtension() = reportInfo.ListRenderingExtensions()
            For Each extension As RenderingExtension In extensions
                If (Trim(extension.Name) = "Excel") Then
                    'Microsoft rids us of the ability to set m_isVisible
                    'so we have to do some reflection trickery to hide
                    'the rendering extension
                    extension.GetType().GetField("m_isVisible",
                                                 System.Reflection.BindingFlags.NonPublic _
                                                 Or System.Reflection.BindingFlags.Instance).SetValue(extension, False)
                End If
            Next
            ReportViewer3.RefreshReport()
        Catch ex As Exception
            ' Any exception above ends here without a message, leaving only the flag and the
            ' closed form.
            OdbConnection.bErrorRep = True
            Me.Close()
        End Try
    End Sub
    Private Sub ReflectivelySetVisibilityFalse(ByVal extension As RenderingExtension)
        Dim fi As System.Reflection.FieldInfo = extension.GetType() _
        .GetField("m_isVisible", _
                  Reflection.BindingFlags.NonPublic Or _
                  Reflection.BindingFlags.Instance)
        If Not fi Is Nothing Then
            fi.SetValue(extension, False)
        End If
    End Sub
    Private Sub ReflectivelySetLocalizedName(ByVal extension As RenderingExtension,
ByVal newName As String)
        Dim fi As System.Reflection.FieldInfo = extension.GetType() _
        .GetField("m_localizedName", _
                  Reflection.BindingFlags.NonPublic Or _
                  Reflection.BindingFlags.Instance)
        If Not fi Is Nothing Then
            fi.SetValue(extension, newName)
        End If
    End Sub
End Class
