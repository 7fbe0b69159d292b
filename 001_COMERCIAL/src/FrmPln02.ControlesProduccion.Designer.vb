Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label11 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents pnlFechaE As Panel
    Friend WithEvents Panel25 As Panel
    Friend WithEvents lblFechaE As Label
    Friend WithEvents pnlpxhl As Panel
    Friend WithEvents Label1 As Label
    Friend WithEvents pnlproduccion As Panel
    Friend WithEvents Label10 As Label
    Friend WithEvents txtTMuerto As TextBox
    Friend WithEvents lblHExtras As Label
    Friend WithEvents Panel17 As Panel
    Friend WithEvents cboMotivoHE As ComboBox
    Friend WithEvents lblHTotales As Label
    Friend WithEvents Panel16 As Panel
    Friend WithEvents lblTDiarios As Label
    Friend WithEvents lblDtotales As Label
    Friend WithEvents Panel12 As Panel
    Friend WithEvents Panel14 As Panel
    Friend WithEvents pnlpxh As Panel
    Friend WithEvents Panel15 As Panel
    Friend WithEvents pnlObservacionesl As Panel
    Friend WithEvents lblObservaciones As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents pnlRecursos As Panel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents lblmolde As Label
    Friend WithEvents pnlSemana As Panel
    Friend WithEvents lblHorasT As Label
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lblTExtra As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents lblTurnos As Label
    Friend WithEvents lblDias As Label
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents pnlOrden As Panel
    Friend WithEvents lblorden As Label
    Friend WithEvents pnlEstado As Panel
End Class
