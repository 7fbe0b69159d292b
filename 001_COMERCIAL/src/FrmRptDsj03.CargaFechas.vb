' Prepares the report form's operator, process and date filters on load, and starts the report on
' Accept. Range controls are enabled from the bOpe1/bOpe2 and bProc1/bProc2 flags, then prefilled
' from the first and last rows of id-sorted queries, so the default range covers every record. The
' ids found are kept in iIdOper1/iIdOper2 and iIdProc1/iIdProc2. Accept runs thrReporte on a new
' thread.
Imports System.Threading
Partial Public Class FrmRptDsj03
    Inherits System.Windows.Forms.Form

    Private Sub FrmRptDsj03_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCodOpe1.Enabled = IIf(bOpe1 = True, True, False)
        txtCodOpe2.Enabled = IIf(bOpe2 = True, True, False)
        txtDesOper1.Enabled = IIf(bOpe1 = True, True, False)
        txtDesOper2.Enabled = IIf(bOpe2 = True, True, False)
        btnOper1.Enabled = IIf(bOpe1 = True, True, False)
        btnOper2.Enabled = IIf(bOpe2 = True, True, False)
        txtCodProc1.Enabled = IIf(bProc1 = True, True, False)
        txtCodProc2.Enabled = IIf(bProc2 = True, True, False)
        txtDesProc1.Enabled = IIf(bProc1 = True, True, False)
        txtDesProc2.Enabled = IIf(bProc2 = True, True, False)
        btnProc1.Enabled = IIf(bProc1 = True, True, False)
        btnProc2.Enabled = IIf(bProc2 = True, True, False)

        Dim Tabla As Data.DataTable
        ' Row 0 (lowest idoperario) fills the "1" fields and the last row fills the "2" fields;
        ' with no rows, the fields and ids keep their prior values.
        Tabla = iCLSdevuelveDts.DevuelveDTS("codoper,nomoper,idoperario", "tbloperarios",
                                            "group by codoper,nomoper,idoperario order by idoperario", iIdSubC).Tables(0)
        If Tabla.Rows.Count > 0 Then
            txtCodOpe1.Text = Tabla(0)(0).ToString.Trim
            txtDesOper1.Text = Tabla(0)(1).ToString.Trim
            iIdOper1 = CInt(Tabla(0)(2).ToString.Trim)
            txtCodOpe2.Text = Tabla(Tabla.Rows.Count - 1)(0).ToString.Trim
            txtDesOper2.Text = Tabla(Tabla.Rows.Count - 1)(1).ToString.Trim
            iIdOper2 = CInt(Tabla(Tabla.Rows.Count - 1)(2).ToString)
        End If

        Tabla = iCLSdevuelveDts.DevuelveDTS("clave,nombre,id_pross", "procesos",
                                            "order by id_pross", iIdSubC).Tables(0)
        If Tabla.Rows.Count > 0 Then
            txtCodProc1.Text = Tabla(0)(0).ToString.Trim
            txtDesProc1.Text = Tabla(0)(1).ToString.Trim
            iIdProc1 = CInt(Tabla(0)(2).ToString.Trim)
            txtCodProc2.Text = Tabla(Tabla.Rows.Count - 1)(0).ToString.Trim
            txtDesProc2.Text = Tabla(Tabla.Rows.Count - 1)(1).ToString.Trim
            iIdProc2 = CInt(Tabla(Tabla.Rows.Count - 1)(2).ToString)
        End If

        iclsConfiguraControl.InicializaForm(Me, "Reportes")

        Me.BackColor = SystemColors.Control
        iniciFechas()
    End Sub

    Private Sub dtpFechaI_ValueChanged(sender As Object, e As EventArgs) Handles dtpFechaI.ValueChanged
    End Sub

    Private Sub iniciFechas()
        Dim dFecha As Date = dtpFechaI.Value
        ' The end date may range from the start date through six days later, both inclusive; a
        ' Monday start allows an end date up to the following Sunday.
        dtpFechaF.MinDate = dtpFechaI.Value
        dtpFechaF.MaxDate = DateAdd(DateInterval.Day, 6, dFecha)
    End Sub

    Private Sub tsbAceptarMovEnl_Click(sender As Object, e As EventArgs) Handles tsbAceptarMovEnl.Click
        ' The click handler returns at once while thrReporte runs on its own thread.
        Dim tRep As New Thread(AddressOf thrReporte)
        tRep.Start()
    End Sub


End Class
