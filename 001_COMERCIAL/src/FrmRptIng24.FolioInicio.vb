' Part of the FrmRptIng24 form that connects the cmbFolioInicio selection-change event to a
' handler.
Imports System.Drawing.Imaging
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports Microsoft.Office.Interop
Imports Microsoft.Reporting.WinForms
Partial Public Class FrmRptIng24
    Inherits Form

    ''' <summary>
    ''' The body is empty, so picking an item in cmbFolioInicio triggers nothing in this handler.
    ''' </summary>
    Private Sub cmbFolioInicio_SelectedIndexChanged_1(sender As Object, e As EventArgs) Handles cmbFolioInicio.SelectedIndexChanged

    End Sub
End Class
