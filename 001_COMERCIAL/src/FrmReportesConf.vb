' Collects a layout file name, named data sources and parameters, which must be added before the
' form is shown. Load binds them to ReportViewer1 and reports any exception in a message box while
' leaving the window open.
Imports Microsoft.Reporting.WinForms
''' <summary>
''' Viewer window that loads its layout from the company's ReportesPRINOVIO folder and adds no logo
''' parameter.
''' </summary>
Public Class FrmReportesConf
    Public archivo As String
    Public dtts As Dictionary(Of String, IEnumerable) = New Dictionary(Of String, IEnumerable)
    Public listaParametros As List(Of ReportParameter) = New List(Of ReportParameter)
    Public Sub New(ByVal archivo As String, ByVal dtts As Dictionary(Of String, IEnumerable))

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        Me.archivo = archivo
        ' The caller's dictionary is kept by reference, so later addIEnumerable calls also add to
        ' it.
        Me.dtts = dtts
    End Sub
    Public Sub New(ByVal archivo As String, ByVal nombreDt As String, ByVal dt As IEnumerable)

        ' Llamada necesaria para el Diseñador.
        InitializeComponent()
        Me.archivo = archivo
        dtts.Add(nombreDt, dt)
    End Sub
    Public Sub setArchivo(ByVal archivo As String)
        Me.archivo = archivo
    End Sub
    Public Sub addIEnumerable(ByVal nombreDt As String, ByVal dt As IEnumerable)

        dtts.Add(nombreDt, dt)

    End Sub
    Public Sub addParametros(ByVal nombreParam As String, ByVal valorParam As String)

        listaParametros.Add(New ReportParameter(nombreParam, valorParam))

    End Sub
    Public Sub setIEnumerable(ByVal nombreDt As String, ByVal dt As DataTable)
    End Sub
    Public Sub setParametros(ByVal nombreParam As String, ByVal valorParam As String)
        Try
            ' Drops every earlier entry with this name so the list holds one value per parameter;
            ' any exception from SetParameters is shown to the user rather than thrown.
            listaParametros.RemoveAll(Function(p) p.Name = nombreParam)
            listaParametros.Add(New ReportParameter(nombreParam, valorParam))
            ReportViewer1.LocalReport.SetParameters(listaParametros)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try


    End Sub

    Private Sub FrmReportesConf_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ReportViewer1.Reset()
            ReportViewer1.ProcessingMode() = ProcessingMode.Local
            ReportViewer1.LocalReport.ReportPath = FrmPrincipal.PRutaEmpresa & "\ReportesPRINOVIO\" & archivo
            For Each dt As KeyValuePair(Of String, IEnumerable) In dtts
                ReportViewer1.LocalReport.DataSources.Add(New ReportDataSource(dt.Key, dt.Value))
            Next


            ' Runs even when the list is empty, since parameters come only from addParametros or
            ' setParametros.
            ReportViewer1.LocalReport.SetParameters(listaParametros)
            ReportViewer1.LocalReport.EnableExternalImages = True

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' Sits outside the Try, so the viewer renders even after an error above.
        ReportViewer1.RefreshReport()
    End Sub
End Class
