Partial Public Class FrmIng13

    ' Flags and named values of this form (the declarations are not in the sources).
    Private Const TRUE_ As Boolean = True
    Private Const FALSE_ As Boolean = False
    ' Visibility of the update button by configuration 42
    Private Const ACT_ACCESS As Boolean = True
    Private Const ACT_PO10 As Byte = 1
    ' Controls locked while the catalogues load
    Private Const PLAN_FAB As Boolean = True
    ' DevuelveDTS estatus of the catalogue loads
    Private Const PROD_GEN As Byte = 0
    Private Const ADM_UNIT As Byte = 0
    Private Const AT_MU As Byte = 0
    ' BuscaF3 cargaMiDT: no DataTable handed over
    Private Const BRING_PROD As Byte = cFND_noCargaMiDT
    ' BbanderaF3 states: Enter pressed in the code box (LostFocus then looks the code up)
    Private Const CLIENT As Byte = 0
    Private Const ACCEPT As Keys = Keys.Enter

    ' Decimal places of the quantities in the tree
    Private NotInheritable Class mig
        Public Shared ReadOnly Property maxDec As Integer
            Get
                Return OdbConnection.iDecimalesUnidades
            End Get
        End Property
    End Class

    ''' <summary>Clears the status line's "loading" picture once the explosion ends.</summary>
    Private Sub ApagaAnimacion()
        ICLSLlenaControl.Mensaje(Mensajes, Mensaje, "", 0)
    End Sub

    ''' <summary>Empties the exploded bill of materials and its tree before a new load.</summary>
    Private Sub LimpiaVectoresBOM()
        dttEstrucProducto.Rows.Clear()
        tgvListaMat.Nodes.Clear()
    End Sub

    Private Sub btnCanEstruc_Click(sender As Object, e As EventArgs) Handles btnCanEstruc.Click
        pnlEstructura.Visible = False
        pnlBuscaProd.Enabled = True
        pnlMenu.Enabled = True
        tgvListaMat.Enabled = True
    End Sub

    Private Sub ToolStripButton9_Click(sender As Object, e As EventArgs) Handles ToolStripButton9.Click
        Me.Close()
    End Sub
End Class
