Partial Class FrmAlm06
    Inherits System.Windows.Forms.Form

    Friend WithEvents dgvMateriaPrima As System.Windows.Forms.DataGridView
    WithEvents Panel32 As Panel
    Friend WithEvents rdbLibre As System.Windows.Forms.RadioButton
    WithEvents Panel31 As Panel
    Friend WithEvents rdbFecha As System.Windows.Forms.RadioButton
    WithEvents Panel30 As Panel
    Friend WithEvents rdbFolio As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents DgvEntradas As DataGridView
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents dgvTotales As DataGridView
    Friend WithEvents rdbExplosion As RadioButton
    Friend WithEvents rdbConsumo As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents codigo As DataGridViewTextBoxColumn
    Friend WithEvents descrip As DataGridViewTextBoxColumn
    Friend WithEvents cant As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents almacen As DataGridViewTextBoxColumn
    Friend WithEvents Column23 As DataGridViewTextBoxColumn
    Friend WithEvents ctipo As DataGridViewTextBoxColumn
    Friend WithEvents cseries As DataGridViewTextBoxColumn
    Friend WithEvents cReserv2 As DataGridViewTextBoxColumn
    Friend WithEvents cObserv1 As DataGridViewTextBoxColumn
    Friend WithEvents cMP01 As DataGridViewTextBoxColumn
    Friend WithEvents cMP05 As DataGridViewTextBoxColumn
    Friend WithEvents cMP06 As DataGridViewTextBoxColumn
    Friend WithEvents cMP02 As DataGridViewTextBoxColumn
    Friend WithEvents cMP03 As DataGridViewTextBoxColumn
    Friend WithEvents cCostoTotal As DataGridViewTextBoxColumn
    Friend WithEvents cMP04 As DataGridViewTextBoxColumn
    Friend WithEvents cIdMovi As DataGridViewTextBoxColumn
    Friend WithEvents idDocumento As DataGridViewTextBoxColumn
    Friend WithEvents cFolio As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents cConsumos As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents cAlmacfen As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox5 As GroupBox
    Friend WithEvents btnMulti As Button
    Friend WithEvents dgvCapaMulti As DataGridView
    Friend WithEvents cSerieM As DataGridViewTextBoxColumn
    Friend WithEvents cPedimentoM As DataGridViewTextBoxColumn
    Friend WithEvents cFechaM As DataGridViewTextBoxColumn
    Friend WithEvents cLoteM As DataGridViewTextBoxColumn
    Friend WithEvents cFabricacionM As DataGridViewTextBoxColumn
    Friend WithEvents cCaducidadM As DataGridViewTextBoxColumn
    Friend WithEvents cDisponibleM As DataGridViewTextBoxColumn
End Class
