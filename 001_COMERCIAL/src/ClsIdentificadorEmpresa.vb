' Checks that a company identifier is configured, and rewrites the stored production folio and lot
' codes so they carry a given identifier. All reads go through the data-helper fields and all
' writes through the table-maintenance helper. The lot rewrite reuses the class-level string
' fields as scratch buffers between rows.
Imports Microsoft.VisualBasic.CompilerServices

Public Class ClsIdentificadorEmpresa
    Private ICLSDevuelveDts As CLSdevuelveDts = New CLSdevuelveDts
    Private ICLSLlenaControl As CLSLlenaControl = New CLSLlenaControl
    Private ICLSManttoTablas As New ClsManttoTablas

    Private ident As String = ""
    Private CadIdent As String = ""
    Private CadLote As String = ""
    Private Cadlote1 As String
    Private Cadlote2 As String

    Public Sub VerificaIdentificador()
        ident = ICLSDevuelveDts.DevuelveValor(" clave ", " tblconceptostk ", " WHERE ident = 3 AND ctipodoc = 1000 ", "S")
        ' A blank value or the literal text NULL counts as not configured; the setup dialog opens
        ' on its second tab page and blocks until it is closed.
        If ident.Trim() = "" Or ident.Trim() = "NULL" Then
            FrmGen08.TabControl1.SelectedTab = FrmGen08.TabControl1.TabPages(1)
            FrmGen08.ShowDialog()
        End If
    End Sub
    Public Sub RealizarBarridoFolios(ByRef Ident As String)
        Dim Cidprodu01 As Integer = 0
        Dim Lote As String = ""
        Dim Inicio As Integer = 0
        CadIdent = ICLSDevuelveDts.DevuelveValor(" DISTINCT folio ", "  planea_produccion ", "", "S").Trim
        ' The first character of the stored folio is replaced by the identifier, e.g. folio
        ' "A0042" with Ident "B" becomes "B0042"; the UPDATE has no WHERE clause, so every
        ' planning row receives that folio.
        CadIdent = Mid(CadIdent, 2, CadIdent.Length)
        CadIdent = Ident & CadIdent

        ICLSManttoTablas.operacion("UPDATE planea_produccion SET folio = '" & Replace(CadIdent, "'", "''") & "'")

        Dim DtsLote As DataTable = ICLSDevuelveDts.DevuelveDTS(" cidprodu01, lote ", " acumuladolotestk ", "", 1).Tables(0)
        For t As Integer = 0 To DtsLote.Rows.Count - 1
            Cidprodu01 = DtsLote.Rows(t)("cidprodu01").ToString.Trim()
            Lote = DtsLote.Rows(t)("lote").ToString.Trim()
            CadLote = Lote
            ' Leading digits are kept; at the first non-digit the identifier replaces that
            ' character and the rest is appended, e.g. lot "12X7" with Ident "K" becomes "12K7".
            ' An all-digit lot is written back unchanged because Cadlote2 stays empty.
            For i As Integer = 1 To CadLote.Length
                Dim Car As String = Mid(CadLote, i, 1)
                If IsNumeric(Car) Then
                    Cadlote1 += Car
                Else
                    Inicio = i + 1
                    Cadlote2 = Ident & Mid(CadLote, Inicio, CadLote.Length)
                    Exit For
                End If
            Next
            CadLote = Cadlote1 & Cadlote2
            ICLSManttoTablas.operacion(" UPDATE acumuladolotestk  SET Lote ='" & Replace(CadLote, "'", "''") & "' WHERE cidprodu01=" & Cidprodu01 & "AND lote ='" & Replace(Lote, "'", "''") & "'")
            ' The reset is required because Cadlote1 grows with += and would otherwise carry
            ' digits into the next row.
            Cadlote1 = ""
            Cadlote2 = ""
        Next
    End Sub
End Class
