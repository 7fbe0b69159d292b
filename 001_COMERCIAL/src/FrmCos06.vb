' Partial Windows form that holds two helper objects, list fields for group boxes, labels, grids,
' expansion flags and sizes, and frees its designer components when disposed.
Imports Newtonsoft.Json
Imports System.Data.SqlClient

Partial Public Class FrmCos06
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Private ICLSdevuelveDts As New CLSdevuelveDts
    Private IClsConfiguraControl As New CLSConfiguraControl


    Private lstGrpAdm As New List(Of GroupBox)
    Private lstLblAdm As New List(Of Label)
    Private lstDgvAdm As New List(Of DataGridView)
    Private lstGrpInd As New List(Of GroupBox)
    Private lstlblInd As New List(Of Label)
    Private lstDgvInd As New List(Of DataGridView)
    Private expanded As New List(Of Boolean)
    Private grSize As New List(Of System.Drawing.Size)

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it has to run before any code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, not during finalization,
            ' and the field stays Nothing when the designer added none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base form is still disposed even if releasing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
