' Forma que abre FrmRpAlm02 (lblver): los productos del monitor de máximos y mínimos cuya
' existencia está dentro del rango. MINMAX es la lista de ids "12,15," que arma FrmRpAlm02.
Public Class FrmRpAlm01
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only in Load, so it must be set before the form is shown. For example, "12,15," splits
    ''' into "12", "15" and "", and the empty piece fails the parse, so the query gets "12,15".
    ''' </summary>
    Public MINMAX As String = ""
    Friend WithEvents dgvProductos As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False, .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells}
    Dim iclsDevuelveDts As New CLSdevuelveDts

    Public Sub New()
        Text = "Productos dentro de máximos y mínimos"
        Size = New Size(700, 450)
        StartPosition = FormStartPosition.CenterParent
        Controls.Add(dgvProductos)
    End Sub

    Private Sub FrmRpAlm01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Sólo ids enteros entran a la lista IN.
            Dim ids As New List(Of String)
            For Each s As String In MINMAX.Split(","c)
                Dim n As Long
                ' Adding the parsed number rather than the raw piece means " 15" enters as "15",
                ' and any piece that is not a whole number is dropped.
                If Long.TryParse(s.Trim, n) Then ids.Add(n.ToString)
            Next
            ' A "0" keeps the IN list from being empty, which would be invalid SQL.
            If ids.Count = 0 Then ids.Add("0")
            ' Every system other than AdminPAQ uses the adm table names.
            If OdbConnection.sTipoSistema <> "AdminPAQ" Then
                dgvProductos.DataSource = iclsDevuelveDts.DevuelveDTS(" M5.CCODIGOPRODUCTO AS CODIGO, M5.CNOMBREPRODUCTO AS NOMBRE, M3.CNOMBREALMACEN AS ALMACEN, M16.CEXISTENCIAMINBASE AS MINIMO, M16.CEXISTENCIAMAXBASE AS MAXIMO ", " admProductos M5 INNER JOIN admMaximosMinimos M16 ON M5.CIDPRODUCTO=M16.CIDPRODUCTO INNER JOIN admAlmacenes M3 ON M3.CIDALMACEN=M16.CIDALMACEN ", "WHERE M5.CIDPRODUCTO IN (" & String.Join(",", ids) & ")", 0).Tables(0)
            Else
                dgvProductos.DataSource = iclsDevuelveDts.DevuelveDTS(" M5.CCODIGOP01 AS CODIGO, M5.CNOMBREP01 AS NOMBRE, M3.CNOMBREA01 AS ALMACEN, M16.CEXISTEN01 AS MINIMO, M16.CEXISTEN02 AS MAXIMO ", " MGW10005 M5 INNER JOIN  MGW10016 M16  ON M5.CIDPRODU01=M16.CIDPRODU01 INNER JOIN MGW10003 M3 ON M3.CIDALMACEN=M16.CIDALMACEN ", "WHERE M5.CIDPRODU01 IN (" & String.Join(",", ids) & ")", 0).Tables(0)
            End If
        Catch ex As Exception
            ' A failed query shows its message and leaves the grid without data.
            MessageBox.Show(ex.Message)
        End Try
    End Sub
End Class
