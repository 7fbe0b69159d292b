Partial Class FrmPln02
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Me.DataGridViewTextBoxColumn54.Name = "DataGridViewTextBoxColumn54"
        Me.DataGridViewTextBoxColumn54.ReadOnly = True
        Me.DataGridViewTextBoxColumn54.Visible = False
        Me.DataGridViewTextBoxColumn55.DataPropertyName = "TMuerto"
        Me.DataGridViewTextBoxColumn55.HeaderText = "TMuerto"
        Me.DataGridViewTextBoxColumn55.Name = "DataGridViewTextBoxColumn55"
        Me.DataGridViewTextBoxColumn55.Visible = False
        Me.DataGridViewTextBoxColumn56.DataPropertyName = "tipo"
        Me.DataGridViewTextBoxColumn56.HeaderText = "tipo"
        Me.DataGridViewTextBoxColumn56.Name = "DataGridViewTextBoxColumn56"
        Me.DataGridViewTextBoxColumn56.Visible = False
        Me.DataGridViewTextBoxColumn57.DataPropertyName = "Horas"
        Me.DataGridViewTextBoxColumn57.HeaderText = "Horas"
        Me.DataGridViewTextBoxColumn57.Name = "DataGridViewTextBoxColumn57"
        Me.DataGridViewTextBoxColumn57.Width = 65
        Me.DataGridViewTextBoxColumn58.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn58.DataPropertyName = "Descrip"
        Me.DataGridViewTextBoxColumn58.HeaderText = "Motivo"
        Me.DataGridViewTextBoxColumn58.Name = "DataGridViewTextBoxColumn58"
        Me.DataGridViewTextBoxColumn59.DataPropertyName = "ident"
        Me.DataGridViewTextBoxColumn59.HeaderText = "ident"
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.Visible = False
        Me.DataGridViewTextBoxColumn60.DataPropertyName = "identpp"
        Me.DataGridViewTextBoxColumn60.HeaderText = "identpp"
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Visible = False
        Me.DataGridViewTextBoxColumn61.DataPropertyName = "identtc"
        Me.DataGridViewTextBoxColumn61.HeaderText = "identtc"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Visible = False
        Me.DataGridViewTextBoxColumn62.DataPropertyName = "tipo"
        Me.DataGridViewTextBoxColumn62.HeaderText = "tipo"
        Me.DataGridViewTextBoxColumn62.Name = "DataGridViewTextBoxColumn62"
        Me.DataGridViewTextBoxColumn62.Visible = False
        Me.dgvFecha.DataPropertyName = "Fecha"
        Me.dgvFecha.HeaderText = "Fecha"
        Me.dgvFecha.Name = "dgvFecha"
        Me.dgvFecha.ReadOnly = True
        Me.dgvHoras.DataPropertyName = "Horas"
        Me.dgvHoras.HeaderText = "Horas"
        Me.dgvHoras.Name = "dgvHoras"
        Me.dgvHoras.ReadOnly = True
        Me.dgvHoras.Width = 49
        Me.dgvMotivo.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.dgvMotivo.DataPropertyName = "Descrip"
        Me.dgvMotivo.HeaderText = "Motivo"
        Me.dgvMotivo.Name = "dgvMotivo"
        Me.dgvMotivo.ReadOnly = True
        Me.dgvident.DataPropertyName = "ident"
        Me.dgvident.HeaderText = "ident"
        Me.dgvident.Name = "dgvident"
        Me.dgvident.ReadOnly = True
        Me.dgvident.Visible = False
        Me.dgvidentpp.DataPropertyName = "identpp"
        Me.dgvidentpp.HeaderText = "identpp"
        Me.dgvidentpp.Name = "dgvidentpp"
        Me.dgvidentpp.ReadOnly = True
        Me.dgvidentpp.Visible = False
        Me.dgvidenttc.DataPropertyName = "identtc"
        Me.dgvidenttc.HeaderText = "identtc"
        Me.dgvidenttc.Name = "dgvidenttc"
        Me.dgvidenttc.ReadOnly = True
        Me.dgvidenttc.Visible = False
        Me.dgvtipo.DataPropertyName = "tipo"
        Me.dgvtipo.HeaderText = "tipo"
        Me.dgvtipo.Name = "dgvtipo"
        Me.dgvtipo.ReadOnly = True
        Me.dgvtipo.Visible = False
        Me.CCODIGOP01.DataPropertyName = "CCODIGOP01"
        Me.CCODIGOP01.HeaderText = "Código"
        Me.CCODIGOP01.Name = "CCODIGOP01"
        Me.CCODIGOP01.ReadOnly = True
        Me.CCODIGOP01.Width = 87
        Me.CNOMBREP01.DataPropertyName = "CNOMBREP01"
        Me.CNOMBREP01.HeaderText = "Nombre"
        Me.CNOMBREP01.Name = "CNOMBREP01"
        Me.CNOMBREP01.ReadOnly = True
        Me.CNOMBREP01.Width = 196
        Me.FINICIAL.DataPropertyName = "FINICIAL"
        Me.FINICIAL.HeaderText = "Fecha Ini"
        Me.FINICIAL.Name = "FINICIAL"
        Me.FINICIAL.ReadOnly = True
        Me.FINICIAL.Width = 73
        Me.TINICIAL.DataPropertyName = "TINICIAL"
        Me.TINICIAL.HeaderText = "C Ini"
        Me.TINICIAL.Name = "TINICIAL"
        Me.TINICIAL.ReadOnly = True
        Me.TINICIAL.Width = 32
        Me.FFINAL.DataPropertyName = "FFINAL"
        Me.FFINAL.HeaderText = "Fecha Fin"
        Me.FFINAL.Name = "FFINAL"
        Me.FFINAL.ReadOnly = True
        Me.FFINAL.Width = 73
        Me.TFINAL.DataPropertyName = "TFINAL"
        Me.TFINAL.HeaderText = "C Fin"
        Me.TFINAL.Name = "TFINAL"
        Me.TFINAL.ReadOnly = True
        Me.TFINAL.Width = 55
        Me.SERIE.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.SERIE.DataPropertyName = "SERIE"
        Me.SERIE.HeaderText = "Serie"
        Me.SERIE.Name = "SERIE"
        Me.SERIE.ReadOnly = True
        Me.IDPRODU01.DataPropertyName = "IDPRODU01"
        Me.IDPRODU01.HeaderText = "IDPRODU01"
        Me.IDPRODU01.Name = "IDPRODU01"
        Me.IDPRODU01.ReadOnly = True
        Me.IDPRODU01.Visible = False
        Me.CANTIDAD.DataPropertyName = "CANTIDAD"
        Me.CANTIDAD.HeaderText = "CANTIDAD"
        Me.CANTIDAD.Name = "CANTIDAD"
        Me.CANTIDAD.ReadOnly = True
        Me.CANTIDAD.Visible = False
        Me.CANTIDAD_U.DataPropertyName = "CANTIDAD_U"
        Me.CANTIDAD_U.HeaderText = "CANTIDAD_U"
        Me.CANTIDAD_U.Name = "CANTIDAD_U"
        Me.CANTIDAD_U.ReadOnly = True
        Me.CANTIDAD_U.Visible = False
        Me.RESERVADO.DataPropertyName = "RESERVADO"
        Me.RESERVADO.HeaderText = "RESERVADO"
        Me.RESERVADO.Name = "RESERVADO"
        Me.RESERVADO.ReadOnly = True
        Me.RESERVADO.Visible = False
        Me.PRODUCIR.DataPropertyName = "PRODUCIR"
        Me.PRODUCIR.HeaderText = "PRODUCIR"
        Me.PRODUCIR.Name = "PRODUCIR"
        Me.PRODUCIR.ReadOnly = True
        Me.PRODUCIR.Visible = False
        Me.TOTALPROD.DataPropertyName = "TOTALPROD"
        Me.TOTALPROD.HeaderText = "TOTALPROD"
        Me.TOTALPROD.Name = "TOTALPROD"
        Me.TOTALPROD.ReadOnly = True
        Me.TOTALPROD.Visible = False
        Me.MOLDE.DataPropertyName = "MOLDE"
        Me.MOLDE.HeaderText = "MOLDE"
        Me.MOLDE.Name = "MOLDE"
        Me.MOLDE.ReadOnly = True
        Me.MOLDE.Visible = False
        Me.MAQUINA.DataPropertyName = "MAQUINA"
        Me.MAQUINA.HeaderText = "MAQUINA"
        Me.MAQUINA.Name = "MAQUINA"
        Me.MAQUINA.ReadOnly = True
        Me.MAQUINA.Visible = False
        Me.BTCAMBIOM.DataPropertyName = "BTCAMBIOM"
        Me.BTCAMBIOM.HeaderText = "BTCAMBIOM"
        Me.BTCAMBIOM.Name = "BTCAMBIOM"
        Me.BTCAMBIOM.ReadOnly = True
        Me.BTCAMBIOM.Visible = False
        Me.SUFIJO.DataPropertyName = "SUFIJO"
        Me.SUFIJO.HeaderText = "SUFIJO"
        Me.SUFIJO.Name = "SUFIJO"
        Me.SUFIJO.ReadOnly = True
        Me.SUFIJO.Visible = False
        Me.IDENT.DataPropertyName = "IDENT"
        Me.IDENT.HeaderText = "IDENT"
        Me.IDENT.Name = "IDENT"
        Me.IDENT.ReadOnly = True
        Me.IDENT.Visible = False
        Me.CODIGO.DataPropertyName = "CODIGO"
        Me.CODIGO.HeaderText = "CODIGO"
        Me.CODIGO.Name = "CODIGO"
        Me.CODIGO.ReadOnly = True
        Me.CODIGO.Visible = False
        Me.ORDEN.DataPropertyName = "ORDEN"
        Me.ORDEN.HeaderText = "ORDEN"
        Me.ORDEN.Name = "ORDEN"
        Me.ORDEN.ReadOnly = True
        Me.ORDEN.Visible = False
        Me.FOLIO.DataPropertyName = "FOLIO"
        Me.FOLIO.HeaderText = "FOLIO"
        Me.FOLIO.Name = "FOLIO"
        Me.FOLIO.ReadOnly = True
        Me.FOLIO.Visible = False
        Me.BMANTO.DataPropertyName = "BMANTO"
        Me.BMANTO.HeaderText = "BMANTO"
        Me.BMANTO.Name = "BMANTO"
        Me.BMANTO.ReadOnly = True
        Me.BMANTO.Visible = False
        Me.BNOLABORAL.DataPropertyName = "BNOLABORAL"
        Me.BNOLABORAL.HeaderText = "BNOLABORAL"
        Me.BNOLABORAL.Name = "BNOLABORAL"
        Me.BNOLABORAL.ReadOnly = True
        Me.BNOLABORAL.Visible = False
        Me.PXHORA.DataPropertyName = "PXHORA"
        Me.PXHORA.HeaderText = "PXHORA"
        Me.PXHORA.Name = "PXHORA"
        Me.PXHORA.ReadOnly = True
        Me.PXHORA.Visible = False
        Me.PROCESO.DataPropertyName = "PROCESO"
        Me.PROCESO.HeaderText = "PROCESO"
        Me.PROCESO.Name = "PROCESO"
        Me.PROCESO.ReadOnly = True
        Me.PROCESO.Visible = False
        Me.SECCION.DataPropertyName = "SECCION"
        Me.SECCION.HeaderText = "SECCION"
        Me.SECCION.Name = "SECCION"
        Me.SECCION.ReadOnly = True
        Me.SECCION.Visible = False
        Me.UNIDAD.DataPropertyName = "UNIDAD"
        Me.UNIDAD.HeaderText = "UNIDAD"
        Me.UNIDAD.Name = "UNIDAD"
        Me.UNIDAD.ReadOnly = True
        Me.UNIDAD.Visible = False
        Me.PADRE.DataPropertyName = "PADRE"
        Me.PADRE.HeaderText = "PADRE"
        Me.PADRE.Name = "PADRE"
        Me.PADRE.ReadOnly = True
        Me.PADRE.Visible = False
        Me.RECHUMANO.DataPropertyName = "RECHUMANO"
        Me.RECHUMANO.HeaderText = "RECHUMANO"
        Me.RECHUMANO.Name = "RECHUMANO"
        Me.RECHUMANO.ReadOnly = True
        Me.RECHUMANO.Visible = False
        Me.MRP.DataPropertyName = "MRP"
        Me.MRP.HeaderText = "MRP"
        Me.MRP.Name = "MRP"
        Me.MRP.ReadOnly = True
        Me.MRP.Visible = False
        Me.CTEXTOEX01.DataPropertyName = "CTEXTOEX01"
        Me.CTEXTOEX01.HeaderText = "CTEXTOEX01"
        Me.CTEXTOEX01.Name = "CTEXTOEX01"
        Me.CTEXTOEX01.ReadOnly = True
        Me.CTEXTOEX01.Visible = False
        Me.CIMPORTE01.DataPropertyName = "CIMPORTE01"
        Me.CIMPORTE01.HeaderText = "CIMPORTE01"
        Me.CIMPORTE01.Name = "CIMPORTE01"
        Me.CIMPORTE01.ReadOnly = True
        Me.CIMPORTE01.Visible = False
        Me.CANCEL_VIR.DataPropertyName = "CANCEL_VIR"
        Me.CANCEL_VIR.HeaderText = "CANCEL_VIR"
        Me.CANCEL_VIR.Name = "CANCEL_VIR"
        Me.CANCEL_VIR.ReadOnly = True
        Me.CANCEL_VIR.Visible = False
        Me.IDPRODU01B.DataPropertyName = "IDPRODU01B"
        Me.IDPRODU01B.HeaderText = "IDPRODU01B"
        Me.IDPRODU01B.Name = "IDPRODU01B"
        Me.IDPRODU01B.ReadOnly = True
        Me.IDPRODU01B.Visible = False
        Me.PRODUCTO.DataPropertyName = "PRODUCTO"
        Me.PRODUCTO.HeaderText = "PRODUCTO"
        Me.PRODUCTO.Name = "PRODUCTO"
        Me.PRODUCTO.ReadOnly = True
        Me.PRODUCTO.Visible = False
        Me.CFECHAEX01.DataPropertyName = "CFECHAEX01"
        Me.CFECHAEX01.HeaderText = "CFECHAEX01"
        Me.CFECHAEX01.Name = "CFECHAEX01"
        Me.CFECHAEX01.ReadOnly = True
        Me.CFECHAEX01.Visible = False
        Me.DURHORAS.DataPropertyName = "DURHORAS"
        Me.DURHORAS.HeaderText = "DURHORAS"
        Me.DURHORAS.Name = "DURHORAS"
        Me.DURHORAS.ReadOnly = True
        Me.DURHORAS.Visible = False
        Me.Horas_ext.DataPropertyName = "Horas_ext"
        Me.Horas_ext.HeaderText = "Horas_ext"
        Me.Horas_ext.Name = "Horas_ext"
        Me.Horas_ext.ReadOnly = True
        Me.Horas_ext.Visible = False
        Me.CIDVALOR04.DataPropertyName = "CIDVALOR04"
        Me.CIDVALOR04.HeaderText = "CIDVALOR04"
        Me.CIDVALOR04.Name = "CIDVALOR04"
        Me.CIDVALOR04.ReadOnly = True
        Me.CIDVALOR04.Visible = False
        Me.CIDMOVIM01.DataPropertyName = "CIDMOVIM01"
        Me.CIDMOVIM01.HeaderText = "CIDMOVIM01"
        Me.CIDMOVIM01.Name = "CIDMOVIM01"
        Me.CIDMOVIM01.ReadOnly = True
        Me.CIDMOVIM01.Visible = False
        Me.DIAS.DataPropertyName = "DIAS"
        Me.DIAS.HeaderText = "DIAS"
        Me.DIAS.Name = "DIAS"
        Me.DIAS.ReadOnly = True
        Me.DIAS.Visible = False
        Me.TURNOS.DataPropertyName = "TURNOS"
        Me.TURNOS.HeaderText = "TURNOS"
        Me.TURNOS.Name = "TURNOS"
        Me.TURNOS.ReadOnly = True
        Me.TURNOS.Visible = False
        Me.TURNO_EX.DataPropertyName = "TURNO_EX"
        Me.TURNO_EX.HeaderText = "TURNO_EX"
        Me.TURNO_EX.Name = "TURNO_EX"
        Me.TURNO_EX.ReadOnly = True
        Me.TURNO_EX.Visible = False
        Me.SALIDA_ACT.DataPropertyName = "SALIDA_ACT"
        Me.SALIDA_ACT.HeaderText = "SALIDA_ACT"
        Me.SALIDA_ACT.Name = "SALIDA_ACT"
        Me.SALIDA_ACT.ReadOnly = True
        Me.SALIDA_ACT.Visible = False
        Me.GOP.DataPropertyName = "GOP"
        Me.GOP.HeaderText = "GOP"
        Me.GOP.Name = "GOP"
        Me.GOP.ReadOnly = True
        Me.GOP.Visible = False
        Me.Secuencia.DataPropertyName = "ZSecuencia"
        Me.Secuencia.HeaderText = "Secuencia"
        Me.Secuencia.Name = "Secuencia"
        Me.Secuencia.ReadOnly = True
        Me.Secuencia.Visible = False
        Me.MovDestino.DataPropertyName = "MovDestino"
        Me.MovDestino.HeaderText = "MovDestino"
        Me.MovDestino.Name = "MovDestino"
        Me.MovDestino.ReadOnly = True
        Me.MovDestino.Visible = False
        Me.TMuerto.DataPropertyName = "TMuerto"
        Me.TMuerto.HeaderText = "TMuerto"
        Me.TMuerto.Name = "TMuerto"
        Me.TMuerto.ReadOnly = True
        Me.TMuerto.Visible = False
        Me.TIPODOC.DataPropertyName = "TIPODOC"
        Me.TIPODOC.HeaderText = "TIPODOC"
        Me.TIPODOC.Name = "TIPODOC"
        Me.TIPODOC.ReadOnly = True
        Me.TIPODOC.Visible = False
        Me.AcceptButton = Me.Button2
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(1008, 646)
        Me.Controls.Add(Me.pnlAsigFech)
        Me.Controls.Add(Me.pnlArchivos)
        Me.Controls.Add(Me.Panel19)
        Me.Controls.Add(Me.txtDesConcep)
        Me.Controls.Add(Me.Panel26)
        Me.Controls.Add(Me.btnProd)
        Me.Controls.Add(Me.txtCodConcep)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.pnlTiemposMuertos)
        Me.Controls.Add(Me.tabprincipal)
        Me.Controls.Add(Me.pnlMenu)
        Me.Controls.Add(Me.pnlMsg)
        Me.Name = "FrmPln02"
        Me.Text = "Asignación de Recursos - Orden de Producción"
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlMenu.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.Mensaje, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMsg.ResumeLayout(False)
        Me.pnlMsg.PerformLayout()
        Me.pnlArchivos.ResumeLayout(False)
        Me.tabOP.ResumeLayout(False)
        Me.tabOP.PerformLayout()
        Me.pnlSerie.ResumeLayout(False)
        Me.pnlSerie.PerformLayout()
        Me.pnlFechaE.ResumeLayout(False)
        Me.pnlFechaE.PerformLayout()
        Me.pnlproduccion.ResumeLayout(False)
        Me.pnlproduccion.PerformLayout()
        Me.pnlpxh.ResumeLayout(False)
        Me.pnlpxh.PerformLayout()
        Me.pnlObservacionesl.ResumeLayout(False)
        Me.pnlObservacionesl.PerformLayout()
        CType(Me.grdPartidas, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlRecursos.ResumeLayout(False)
        Me.pnlRecursos.PerformLayout()
        Me.pnlSemana.ResumeLayout(False)
        Me.pnlSemana.PerformLayout()
        Me.pnlOrden.ResumeLayout(False)
        Me.pnlEstado.ResumeLayout(False)
        Me.pnlfechas.ResumeLayout(False)
        Me.pnlfechas.PerformLayout()
        Me.pnlTiemposMuertos.ResumeLayout(False)
        Me.pnlTiemposMuertos.PerformLayout()
        CType(Me.dgvTiemposMuertos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel9.ResumeLayout(False)
        Me.tstMenuTM.ResumeLayout(False)
        Me.tstMenuTM.PerformLayout()
        Me.tabprincipal.ResumeLayout(False)
        Me.pnlAsigFech.ResumeLayout(False)
        Me.pnlAsigFech.PerformLayout()
        Me.Panel28.ResumeLayout(False)
        Me.Panel28.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.dgvRpt, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
