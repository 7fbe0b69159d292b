' Declares part of a designer-generated Windows Forms form, holding two event-bound grid text
' columns, helper objects owned by each form instance, and two integer fields.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmRptIng22
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Friend WithEvents C20 As DataGridViewTextBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' These helpers are created once per form instance, during construction.
    ''' </summary>
    Private ICLSConfiguraControl As New CLSConfiguraControl
    Private iCLSdevuelveDts As New CLSdevuelveDts
    Private iclsFuncionesTK As New ClsFuncionesTK
    Private iCLSLlenaControl As New CLSLlenaControl
    Dim incidencia As Integer
    Private sIdConcep As Integer
End Class
