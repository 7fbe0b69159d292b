Partial Class FrmVts08
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVts08))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.pnlFormulas.Location = New System.Drawing.Point(-662823918, 981906434)
        Me.pnlFormulas.Name = "pnlFormulas"
        Me.pnlFormulas.Size = New System.Drawing.Size(-121536043, 259893113)
        Me.pnlFormulas.TabIndex = -266541909
        Me.pnlFormulas.Visible = 13660314 <> 0
        '
        'Panel18
        '
        Me.Panel18.AutoSize = -2086212474 <> 0
        Me.Panel18.BackgroundImage = My.Resources.Resources.degradado2
        Me.Panel18.BackgroundImageLayout = CType(-925947276, System.Windows.Forms.ImageLayout)
        Me.Panel18.Controls.Add(Me.Label43)
        Me.Panel18.Controls.Add(Me.ToolStrip9)
        Me.Panel18.Location = New System.Drawing.Point(-1682431639, -773507876)
        Me.Panel18.Name = "Panel18"
        Me.Panel18.Size = New System.Drawing.Size(-1887090816, 2139484885)
        Me.Panel18.TabIndex = -594934826
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType(-1530033554, System.Drawing.FontStyle), CType(1347181864, System.Drawing.GraphicsUnit), CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.SteelBlue
        Me.Label43.Location = New System.Drawing.Point(-760658402, 1980270557)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(-1240635512, 1127108003)
        Me.Label43.TabIndex = 775117611
        Me.Label43.Text = "Modificar valores de las fómulas"
        '
        'ToolStrip9
        '
        Me.ToolStrip9.BackColor = System.Drawing.Color.Transparent
        Me.ToolStrip9.BackgroundImageLayout = CType(778014416, System.Windows.Forms.ImageLayout)
        Me.ToolStrip9.GripStyle = CType(-655807753, System.Windows.Forms.ToolStripGripStyle)
        Me.ToolStrip9.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TsbAceptaForm, Me.TsbCalncelaForm, Me.ToolStripSeparator10, Me.ToolStripButton16})
        Me.ToolStrip9.Location = New System.Drawing.Point(-218803893, -1412999705)
        Me.ToolStrip9.Name = "ToolStrip9"
        Me.ToolStrip9.Size = New System.Drawing.Size(1436242544, -2137020240)
        Me.ToolStrip9.TabIndex = -1885195421
        Me.ToolStrip9.Text = "ToolStrip9"
        '
        'TsbAceptaForm
        '
        Me.TsbAceptaForm.BackgroundImageLayout = CType(912553191, System.Windows.Forms.ImageLayout)
        Me.TsbAceptaForm.Image = My.Resources.Resources.si
        Me.TsbAceptaForm.ImageAlign = CType(-615357108, System.Drawing.ContentAlignment)
        Me.TsbAceptaForm.ImageScaling = CType(160376492, System.Windows.Forms.ToolStripItemImageScaling)
        Me.TsbAceptaForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbAceptaForm.Name = "TsbAceptaForm"
        Me.TsbAceptaForm.Size = New System.Drawing.Size(1347181849, -1968411726)
        Me.TsbAceptaForm.Text = "Aceptar"
        Me.TsbAceptaForm.TextImageRelation = CType(-81437807, System.Windows.Forms.TextImageRelation)
        '
        'TsbCalncelaForm
        '
        Me.TsbCalncelaForm.Image = My.Resources.Resources.cross
        Me.TsbCalncelaForm.ImageAlign = CType(-1627185777, System.Drawing.ContentAlignment)
        Me.TsbCalncelaForm.ImageScaling = CType(-1240635966, System.Windows.Forms.ToolStripItemImageScaling)
        Me.TsbCalncelaForm.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.TsbCalncelaForm.Name = "TsbCalncelaForm"
        Me.TsbCalncelaForm.Size = New System.Drawing.Size(2077938120, -1491482023)
        Me.TsbCalncelaForm.Text = "Cancelar"
        Me.TsbCalncelaForm.TextAlign = CType(300789792, System.Drawing.ContentAlignment)
        Me.TsbCalncelaForm.TextImageRelation = CType(-364870842, System.Windows.Forms.TextImageRelation)
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(-1887091236, -1530033597)
        '
        'ToolStripButton16
        '
        Me.ToolStripButton16.DisplayStyle = CType(-594934847, System.Windows.Forms.ToolStripItemDisplayStyle)
        Me.ToolStripButton16.Image = CType(resources.GetObject("ToolStripButton16.Image"), System.Drawing.Image)
        Me.ToolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton16.Name = "ToolStripButton16"
        Me.ToolStripButton16.Size = New System.Drawing.Size(1345040650, 556215299)
        Me.ToolStripButton16.Text = "ToolStripButton1"
        '
        'GroupBox6
        '
        Me.GroupBox6.BackColor = System.Drawing.Color.White
        Me.GroupBox6.Controls.Add(Me.dgvValorFormula)
        Me.GroupBox6.Location = New System.Drawing.Point(-662823093, 985642683)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(-1887090811, 985642807)
        Me.GroupBox6.TabIndex = -1650827478
        Me.GroupBox6.TabStop = CType(-925947273, Boolean)
        '
        'dgvValorFormula
        '
        Me.dgvValorFormula.AllowUserToAddRows = CType(-1887091258, Boolean)
        Me.dgvValorFormula.AllowUserToDeleteRows = CType(-1412999705, Boolean)
        Me.dgvValorFormula.AllowUserToResizeColumns = CType(1470719726, Boolean)
        Me.dgvValorFormula.AllowUserToResizeRows = CType(-1650827509, Boolean)
        Me.dgvValorFormula.BackgroundColor = System.Drawing.Color.White
        Me.dgvValorFormula.BorderStyle = CType(1347181871, System.Windows.Forms.BorderStyle)
        DataGridViewCellStyle1.Alignment = CType(1992141291, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(1980270559, System.Drawing.FontStyle), CType(-467027498, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = CType(1750319269, System.Windows.Forms.DataGridViewTriState)
        Me.dgvValorFormula.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvValorFormula.ColumnHeadersHeightSizeMode = CType(-1650827499, System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode)
        Me.dgvValorFormula.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        DataGridViewCellStyle2.Alignment = CType(-218803877, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(1334230625, System.Drawing.FontStyle), CType(-925947276, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = CType(-1682431637, System.Windows.Forms.DataGridViewTriState)
        Me.dgvValorFormula.DefaultCellStyle = DataGridViewCellStyle2
        Me.dgvValorFormula.Location = New System.Drawing.Point(-2086212472, 1654686986)
        Me.dgvValorFormula.MultiSelect = CType(-615357106, Boolean)
        Me.dgvValorFormula.Name = "dgvValorFormula"
        DataGridViewCellStyle3.Alignment = CType(677336971, System.Windows.Forms.DataGridViewContentAlignment)
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, CType(-773507885, System.Drawing.FontStyle), CType(-663923384, System.Drawing.GraphicsUnit), CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = CType(-1847870175, System.Windows.Forms.DataGridViewTriState)
        Me.dgvValorFormula.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.dgvValorFormula.RowHeadersVisible = -2137020074 <> 0
        Me.dgvValorFormula.SelectionMode = CType(-176427754, System.Windows.Forms.DataGridViewSelectionMode)
        Me.dgvValorFormula.Size = New System.Drawing.Size(1980270054, -176427959)
        Me.dgvValorFormula.StandardTab = CType(1728244656, Boolean)
        Me.dgvValorFormula.TabIndex = 912553190
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "clave"
        Me.DataGridViewTextBoxColumn27.HeaderText = "Código"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = CType(-1412999708, Boolean)
        Me.DataGridViewTextBoxColumn27.Resizable = CType(-1767657640, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn27.SortMode = CType(1041980275, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn27.Width = CType(1728244505, Integer)
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "descrip"
        DataGridViewCellStyle4.Alignment = CType(1992141309, System.Windows.Forms.DataGridViewContentAlignment)
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn28.HeaderText = "Descripción"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = CType(378191689, Boolean)
        Me.DataGridViewTextBoxColumn28.Resizable = CType(-663923377, System.Windows.Forms.DataGridViewTriState)
        Me.DataGridViewTextBoxColumn28.SortMode = CType(-663923379, System.Windows.Forms.DataGridViewColumnSortMode)
        Me.DataGridViewTextBoxColumn28.Width = CType(728662011, Integer)
        '
        'FrmVts08
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = CType(562154404, System.Windows.Forms.AutoScaleMode)
        Me.ClientSize = New System.Drawing.Size(-1491480851, 655310229)
        Me.Controls.Add(Me.pnlFormulas)
        Me.Controls.Add(Me.pnlDivCap)
        Me.Controls.Add(Me.pnlMovAdmon)
        Me.Controls.Add(Me.PnlEnvio)
        Me.Controls.Add(Me.pnlFiscal)
        Me.Controls.Add(Me.pnlObserv)
        Me.Controls.Add(Me.pnlArchivos)
        Me.Controls.Add(Me.pnlRef)
        Me.Controls.Add(Me.Grpetiqueta)
        Me.Controls.Add(Me.GrpMotivo)
        Me.Controls.Add(Me.pnlCredito)
        Me.Controls.Add(Me.pnlTotales)
        Me.Controls.Add(Me.pnlMsg)
        Me.Controls.Add(Me.pnlOpciones)
        Me.Controls.Add(Me.grbEncabezado)
        Me.Controls.Add(Me.grbDetalle)
        Me.Name = "FrmVts08"
        Me.StartPosition = CType(-1412999708, System.Windows.Forms.FormStartPosition)
        Me.Text = "Frmvts08"
        Me.grbEncabezado.ResumeLayout(CType(-925947273, Boolean))
        Me.grbEncabezado.PerformLayout()
        Me.Panel6.ResumeLayout(CType(1615621639, Boolean))
        Me.Panel6.PerformLayout()
        Me.Panel3.ResumeLayout(CType(-1141490319, Boolean))
        Me.Panel3.PerformLayout()
        Me.grbDetalle.ResumeLayout(CType(-890897427, Boolean))
        Me.grbDetalle.PerformLayout()
        CType(Me.PicCred, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picDir, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picRef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel8.ResumeLayout(CType(-1359512726, Boolean))
        Me.Panel8.PerformLayout()
        CType(Me.DgvPedidos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTotales.ResumeLayout(CType(-1359512726, Boolean))
        Me.pnlTotales.PerformLayout()
        Me.pnlRef.ResumeLayout(CType(1334230625, Boolean))
        Me.pnlRef.PerformLayout()
        Me.TabControl1.ResumeLayout(CType(-890897427, Boolean))
        Me.TabPage1.ResumeLayout(CType(259892318, Boolean))
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(CType(300797472, Boolean))
        Me.TabPage2.PerformLayout()
        Me.Panel20.ResumeLayout(CType(-1697580969, Boolean))
        Me.ToolStrip2.ResumeLayout(CType(1008511638, Boolean))
        Me.ToolStrip2.PerformLayout()
        Me.pnlMsg.ResumeLayout(CType(778014421, Boolean))
        Me.pnlMsg.PerformLayout()
        CType(Me.picMensajes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOpciones.ResumeLayout(CType(1008511638, Boolean))
        Me.pnlOpciones.PerformLayout()
        Me.ToolStrip1.ResumeLayout(CType(536728308, Boolean))
        Me.ToolStrip1.PerformLayout()
        Me.pnlCredito.ResumeLayout(CType(-864547168, Boolean))
        Me.pnlCredito.PerformLayout()
        Me.Panel47.ResumeLayout(CType(-508456451, Boolean))
        Me.Panel47.PerformLayout()
        Me.ToolStrip4.ResumeLayout(CType(556215398, Boolean))
        Me.ToolStrip4.PerformLayout()
        Me.GroupBox4.ResumeLayout(CType(2058735781, Boolean))
        Me.GroupBox4.PerformLayout()
        Me.GrpMotivo.ResumeLayout(CType(-655807753, Boolean))
        Me.GrpMotivo.PerformLayout()
        Me.Grpetiqueta.ResumeLayout(CType(1768944480, Boolean))
        Me.Grpetiqueta.PerformLayout()
        Me.pnlFiscal.ResumeLayout(CType(300797472, Boolean))
        Me.pnlFiscal.PerformLayout()
        Me.Panel19.ResumeLayout(CType(-1627185775, Boolean))
        Me.Panel19.PerformLayout()
        Me.ToolStrip3.ResumeLayout(CType(2058735781, Boolean))
        Me.ToolStrip3.PerformLayout()
        Me.grbdirEnv.ResumeLayout(CType(-1842954714, Boolean))
        Me.grbdirEnv.PerformLayout()
        Me.pnlArchivos.ResumeLayout(CType(-1240635966, Boolean))
        Me.pnlObserv.ResumeLayout(CType(-1359512726, Boolean))
        Me.pnlObserv.PerformLayout()
        Me.ToolStrip5.ResumeLayout(CType(556215398, Boolean))
        Me.ToolStrip5.PerformLayout()
        Me.PnlEnvio.ResumeLayout(CType(-1412999705, Boolean))
        Me.PnlEnvio.PerformLayout()
        Me.Panel17.ResumeLayout(CType(-662823091, Boolean))
        Me.Panel17.PerformLayout()
        Me.ToolStrip6.ResumeLayout(CType(-662823091, Boolean))
        Me.ToolStrip6.PerformLayout()
        Me.GroupBox2.ResumeLayout(CType(1127107969, Boolean))
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(CType(2058735781, Boolean))
        Me.GroupBox1.PerformLayout()
        Me.pnlMovAdmon.ResumeLayout(CType(-1767657658, Boolean))
        Me.pnlMovAdmon.PerformLayout()
        Me.Panel9.ResumeLayout(CType(1615621639, Boolean))
        Me.Panel9.PerformLayout()
        Me.ToolStrip7.ResumeLayout(CType(-2086212475, Boolean))
        Me.ToolStrip7.PerformLayout()
        Me.GroupBox3.ResumeLayout(CType(259892318, Boolean))
        Me.pnlDivCap.ResumeLayout(CType(1379054386, Boolean))
        Me.pnlDivCap.PerformLayout()
        Me.Panel21.ResumeLayout(CType(-1705517156, Boolean))
        Me.Panel21.PerformLayout()
        Me.ToolStrip8.ResumeLayout(CType(-176427754, Boolean))
        Me.ToolStrip8.PerformLayout()
        Me.GroupBox5.ResumeLayout(CType(-1015850291, Boolean))
        Me.GroupBox5.PerformLayout()
        CType(Me.dgvDivPart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFormulas.ResumeLayout(CType(-165766669, Boolean))
        Me.pnlFormulas.PerformLayout()
        Me.Panel18.ResumeLayout(CType(-2118915581, Boolean))
        Me.Panel18.PerformLayout()
        Me.ToolStrip9.ResumeLayout(CType(-663923379, Boolean))
        Me.ToolStrip9.PerformLayout()
        Me.GroupBox6.ResumeLayout(CType(981906626, Boolean))
        CType(Me.dgvValorFormula, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(CType(-1842954714, Boolean))
        Me.PerformLayout()

    End Sub

End Class
