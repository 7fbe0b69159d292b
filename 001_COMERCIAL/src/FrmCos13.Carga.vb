' Prepares the form on load by setting the current year and month, picking the caption from
' sTipoGasto, and then filling the amounts grid in "Nuevo" mode.
Partial Public Class FrmCos13
    Inherits System.Windows.Forms.Form

    Private Sub FrmCos13_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        Dim Meses As String()
        Meses = {"ENERO", "FEBRERO", _
                 "MARZO", "ABRIL", "MAYO", _
                 "JUNIO", "JULIO", "AGOSTO", _
                 "SEPTIEMBRE", "OCTUBRE", _
                 "NOVIEMBRE", "DICIEMBRE"}

        nudAnio.Value = Now.Year

        ' Any value other than "MOD" gets the manufacturing-overhead caption.
        If sTipoGasto <> "MOD" Then
            Call IClsConfiguraControl.InicializaForm(Me, "Gastos Ind. de fabricación")
        Else
            Call IClsConfiguraControl.InicializaForm(Me, "Mano de obra directa")
        End If

        For Inc = 0 To Meses.Length - 1
            cmbMes.Items.Add(Meses(Inc))
        Next
        ' Months are added in calendar order, so March (3) selects index 2, "MARZO".
        cmbMes.SelectedIndex = Now.Month - 1

        sOperacion = "Nuevo"

        llenarGridMontos()

    End Sub
End Class
