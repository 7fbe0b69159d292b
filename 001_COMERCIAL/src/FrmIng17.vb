''' <summary>
''' Lets the user pick a model product and an ordered set of characteristics, then builds one
''' variant product per row of DgvValores, each row ticking one value per characteristic.
''' btnCarac_Click, or desplegar for a model that already has stored variants, rebuilds DgvValores
''' and the header grid dgvEncabezado and records each characteristic's column range in ColumHeader.
''' ponSelec, insertaColumna, tsbGuardar_Click and eliminarRegistro all depend on that layout:
''' column 0 holds the variant name, then the value image columns, one hidden text column per
''' characteristic for the chosen value, one more for the "idcaract-idvalor," list, and a final
''' Estatus column. Saving creates products through SDK_ADMW and stores model/product/value links
''' through ClsCDatCaractValor. A row whose Estatus is "1" is stored and cannot be edited.
''' </summary>
Public Class FrmIng17
    Inherits System.Windows.Forms.Form


	Dim iclsDevuelveDts As New CLSdevuelveDts
	Dim IClsConfiguraControl As New CLSConfiguraControl
	Dim ICLSLlenacontrol As New CLSLlenaControl
	''' <summary>
	''' Link entities built during saving; after the save loop the whole list is passed to
	''' ClsCDatCaractValor.agregarValor.
	''' </summary>
	Dim productoModelo As New List(Of ClsEnt_CaractValor)
	''' <summary>
	''' Index of the first row tsbGuardar_Click may save: -1 after load or a rebuild, 0 after Nuevo,
	''' and the row count after desplegar, so that loaded rows are skipped.
	''' </summary>
	Dim iPosIni As Integer
	''' <summary>
	''' One row per characteristic in column order. Column 0 is the cumulative count of value
	''' columns through that characteristic, and column 1 is its idcaract. Length / 2 therefore
	''' gives the number of characteristics.
	''' </summary>
	Dim ColumHeader(,) As Integer

	Private Sub FrmIng17_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
		If Not Disposing Then MyBase.Dispose()
	End Sub

	Private Sub FrmIng17_Load(sender As Object, e As EventArgs) Handles Me.Load
		ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "", 1)
		IClsConfiguraControl.InicializaForm(Me, "Catálogo de Características")
		Me.BackColor = SystemColors.Control

		' "0 as estatus" makes every characteristic start unticked. Cestatus is the flag that
		' btnCarac_Click reads.
		DgvCaracteristicas.DataSource = iclsDevuelveDts.DevuelveDTS("descrip,0 as estatus,idcaract", "tkscaracteristicas", "", 0).Tables(0)
		' Freezing column 0 keeps the variant name, and the matching header cell, in view while
		' the value columns scroll sideways.
		DgvValores.Columns(0).Frozen = True
		dgvEncabezado.Columns(0).Frozen = True
		iPosIni = -1
	End Sub

	Private Sub btnCarac_Click(sender As Object, e As EventArgs) Handles btnCarac.Click
		Try
			iPosIni = -1
			DgvValores.Rows.Clear()

			'---limpiando cualquier modelo para dar inicio a una escuacioes--
			Dim count As Integer = 1
			' count never changes, so this keeps removing the column at index 1 until only the
			' frozen column 0 is left.
			While count < DgvValores.ColumnCount
				DgvValores.Columns.RemoveAt(count)
			End While
			count = 1
			While count < dgvEncabezado.ColumnCount
				dgvEncabezado.Columns.RemoveAt(count)
			End While

			'obteniendo el número de columnas a desplegar
			Dim contlimit As Integer = 0
			Dim iValores As Integer
			Dim renglones As Integer
			Dim color As Color
			' A first pass counts the ticked characteristics so that ColumHeader can be sized
			' before it is filled.
			For renglones = 0 To DgvCaracteristicas.RowCount - 1
				If DgvCaracteristicas.Item("Cestatus", renglones).Value = 1 Then
					contlimit = contlimit + 1
				End If
			Next

			ReDim ColumHeader(contlimit - 1, 1)

			contlimit = 0
			iValores = 0
			color = Color.Wheat

			For renglones = 0 To DgvCaracteristicas.RowCount - 1
				Dim estatus As String
				estatus = DgvCaracteristicas.Item("Cestatus", renglones).Value

				If DgvCaracteristicas.Item("Cestatus", renglones).Value = 1 Then
					'Se leen las caracteristicas por cada renglon en el dataGrid
					Dim aux As String = DgvCaracteristicas.Item("Ccodigo", renglones).Value.ToString.Trim
					Dim dtstemp As DataTable = iclsDevuelveDts.DevuelveDTS("prinovioC.descrip,prinovioV.descripcor,prinovioV.descriplar",
										   "tkscaracteristicas as prinovioC INNER JOIN tksvalorcaracteristicas as prinovioV ON prinovioC.idcaract = prinovioV.idcaract",
										   "WHERE prinovioC.idcaract=" & NumeroSql(aux), 0).Tables(0)
					'Columna EN el grid
					Dim l As Integer = 1
					Dim columna As DataGridViewColumn
					' iValores is a running total. For example, with Color having 3 values and
					' Talla 2, ColumHeader becomes (3, idColor) and (5, idTalla), so Talla owns
					' value columns 4 to 5.
					iValores = iValores + dtstemp.Rows.Count

					ColumHeader(contlimit, 0) = iValores
					ColumHeader(contlimit, 1) = DgvCaracteristicas.Item("Ccodigo", renglones).Value

					'Se ponen las caracteristicas en el grid
					For Each registro As DataRow In dtstemp.Rows

						' One narrow image column for each value. The header is the short
						' description, which ponSelec copies as the chosen value, and the tooltip
						' is the long description.
						columna = New DataGridViewImageColumn()
						columna.Name = registro.Item(1).ToString.Trim & l
						columna.ToolTipText = registro.Item(2).ToString.Trim
						columna.Width = 20
						columna.HeaderText = registro.Item(1).ToString.Trim
						columna.HeaderCell.Style.BackColor = color
						columna.ReadOnly = True
						DgvValores.Columns.Add(columna)
						l = l + 1
					Next

					' The header column in dgvEncabezado carries the characteristic's name above
					' its value columns. dtstemp(0) needs at least one value row, otherwise the
					' Catch shows the error.
					columna = New DataGridViewTextBoxColumn()
					columna.Name = dtstemp(0).Item(0).ToString.Trim & renglones
					columna.Width = 12 * l
					columna.HeaderText = dtstemp(0).Item(0).ToString.Trim
					columna.HeaderCell.Style.BackColor = color
					dgvEncabezado.Columns.Add(columna)
					contlimit = contlimit + 1

					' Adjacent characteristics alternate header colors so that their value groups
					' can be told apart.
					If color = Color.Wheat Then
						color = Color.PapayaWhip
					Else
						color = Color.Wheat
					End If

				End If
			Next

			' This runs n + 1 times for n characteristics. The first n hidden columns receive each
			' chosen value's short description, and the last one, which sits at ColumnCount - 2
			' once Estatus is added, receives the code list.
			For i As Integer = 0 To (ColumHeader.Length / 2)
				Dim col As New DataGridViewTextBoxColumn
				col.Name = "descrip" & i + 1
				col.Width = 5
				col.HeaderText = "descrip" & i + 1
				col.Visible = False
				DgvValores.Columns.Add(col)

				Dim colEN As DataGridViewColumn = New DataGridViewTextBoxColumn()
				colEN.Name = "descrip" & i + 1
				colEN.Width = 10000
				colEN.HeaderText = "descrip" & i + 3
				colEN.Visible = True
				dgvEncabezado.Columns.Add(colEN)
			Next

			' Estatus must be the last column. ponSelec, desplegar and tsbGuardar_Click address it
			' as ColumnCount - 1.
			Dim campoEs As New DataGridViewTextBoxColumn
			campoEs.Name = "Estatus"
			campoEs.Width = 2
			campoEs.HeaderText = "Estatus"
			campoEs.Visible = False
			DgvValores.Columns.Add(campoEs)

			Dim campoEnEs As DataGridViewColumn = New DataGridViewTextBoxColumn
			campoEnEs.Name = "Estatus"
			campoEnEs.Width = 10000
			campoEnEs.HeaderText = "Estatus"
			campoEnEs.Visible = False
			dgvEncabezado.Columns.Add(campoEnEs)

			' Starts the first empty variant row in the new layout.
			insertaColumna()
			DgvValores.Focus()
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub DgvValores_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvValores.CellContentClick
		' Clicks on the header row arrive with RowIndex -1 and are ignored.
		If (e.RowIndex < 0) = False Then
			ponSelec(e.ColumnIndex, e.RowIndex)
		End If
	End Sub

	''' <summary>
	''' Records a value choice for the current row. It finds the characteristic that owns the
	''' clicked column, clears that characteristic's ticks, ticks the clicked column, then rebuilds
	''' the row's name and code list from every hidden value column.
	''' </summary>
	Private Sub ponSelec(ByRef columna As Integer, ByRef renglon As Integer)
		Dim col_end As Integer = 0
		Try
			Dim inicio As Integer = 0
			Dim fin As Integer = 0

			Dim Codigo As String = Nothing
			Dim CodigosCar As String = Nothing

			Dim EsElementoCarac As Integer = 0
			ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "", 3)

			Dim valueCol As String = DgvValores.Item(DgvValores.ColumnCount - 1, DgvValores.CurrentRow.Index).Value

			' A stored row (Estatus 1) is refused, so a saved product never has its values changed
			' here.
			If DgvValores.Item(DgvValores.ColumnCount - 1, DgvValores.CurrentRow.Index).Value = 1 Then
				ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "No se puede hacer modificaciones al producto", 469)
				Exit Sub
			End If

			' This finds the first characteristic whose cumulative end is at or above the clicked
			' column. With ends 3 and 5, column 4 gives inicio 4, fin 5 and col_end 1.
			For i As Integer = 0 To (ColumHeader.Length / 2 - 1)
				If (columna > ColumHeader(i, 0)) = False Then
					If i = 0 Then
						inicio = 1
					Else
						inicio = ColumHeader(i - 1, 0) + 1
					End If
					fin = ColumHeader(i, 0)
					col_end = i
					Exit For
				End If
			Next
			' With N value columns and n characteristics, ColumnCount is N + n + 3, so this gives
			' N + 1 + col_end, the hidden value column of that characteristic.
			Dim colmEN As Integer = DgvValores.ColumnCount - ColumHeader.Length / 2 + col_end - 2
			DgvValores.Item(colmEN, DgvValores.CurrentRow.Index).Value = DgvValores.Columns(columna).HeaderText
			' The cells are cleared before the tick is placed on the clicked column, so the new
			' tick is not overwritten.
			desactivaCelda(inicio, fin)
			Dim valoresCar As String = Nothing
			Dim codigoCar As String = Nothing
			Dim renginit As Integer = DgvValores.CurrentRow.Index
			Dim renstr As String = Nothing

			' Row numbers are padded to two digits, so row index 0 gives "01" and row index 9
			' gives "10".
			If renginit < 9 Then
				renstr = "0" & renginit + 1
			Else
				renstr = renginit + 1
			End If

			Dim colini As Integer = 0
			Dim colfin As Integer = DgvValores.ColumnCount - (ColumHeader.Length / 2 + 2)
			' This scans the n hidden value columns. x - colfin maps each one back to its
			' ColumHeader row to get the idcaract, and the idvalor is looked up by short
			' description. The result is "idcaract-idvalor," pairs such as "3-10,5-22,".
			For x As Integer = DgvValores.ColumnCount - (ColumHeader.Length / 2 + 2) To DgvValores.ColumnCount - 3
				If DgvValores.Item(x, DgvValores.CurrentRow.Index).Value <> "" Then

					'Se verifica que el registro no exista
					valoresCar = valoresCar & "-" & DgvValores.Item(x, DgvValores.CurrentRow.Index).Value

					EsElementoCarac = ColumHeader(x - colfin, 1)

					codigoCar = codigoCar & EsElementoCarac & "-" &
					iclsDevuelveDts.DevuelveValor("Idvalor", "tksvalorcaracteristicas",
					"WHERE Idcaract=" & EsElementoCarac & " AND Descripcor='" & TextoSql(DgvValores.Item(x, DgvValores.CurrentRow.Index).Value) & "'", "S") & ","
					colini = colini + 1
				End If
			Next

			' For example, description "Camisa", values R and M, on the first row give "Camisa
			' -R-M-01". Duplicate checks drop the last three characters.
			Codigo = txtDescrip.Text & " " & valoresCar & "-" & renstr
			CodigosCar = codigoCar

			DgvValores.Item(columna, renglon).Value = New Bitmap(My.Resources.tick)
			DgvValores.Item(0, renglon).Value = Codigo
			DgvValores.Item(DgvValores.ColumnCount - 2, renglon).Value = CodigosCar
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub

	''' <summary>
	''' Puts the blank image on columns inicio through fin of the current row, which removes any
	''' earlier tick for one characteristic.
	''' </summary>
	Private Sub desactivaCelda(ByRef inicio As Integer, ByRef fin As Integer)
		For j As Integer = inicio To fin
			DgvValores.Item(j, DgvValores.CurrentRow.Index).Value = New Bitmap(My.Resources.nada)
		Next
	End Sub


	Private Sub DgvValores_CellFormatting(sender As Object, e As DataGridViewCellFormattingEventArgs) Handles DgvValores.CellFormatting

	End Sub

	Private Sub dgvEncabezado_CellPainting(sender As Object, e As DataGridViewCellPaintingEventArgs) Handles dgvEncabezado.CellPainting

	End Sub


	''' <summary>
	''' Enter selects the current cell's value, Insert appends a row and Delete removes the current
	''' row.
	''' </summary>
	Private Sub DgvValores_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvValores.KeyDown
		If e.KeyCode = Keys.Enter Then
			ponSelec(DgvValores.CurrentCell.ColumnIndex, DgvValores.CurrentCell.RowIndex)
		ElseIf e.KeyCode = Keys.Insert Then
			insertaColumna()
		ElseIf e.KeyCode = Keys.Delete Then
			eliminarRegistro()
		End If
	End Sub

	''' <summary>
	''' Deletes the current variant. A product that was already created is deleted through SDK_ADMW
	''' along with its link row, provided it has no movements. An unsaved row is only removed from
	''' the grid, and the remaining rows are renumbered.
	''' </summary>
	Private Sub eliminarRegistro()
		Try
			If MsgBox("Desea eliminar el registro seleccionado", MsgBoxStyle.YesNo) = vbYes Then
				Dim codigoPro As String = iclsDevuelveDts.DevuelveValor("Ccodigop01", "Mgw10005", "WHERE Cnombrep01='" & TextoSql(DgvValores.Item(0, DgvValores.CurrentRow.Index).Value) & "'", "S").Trim
				Dim prodId As String = iclsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Cnombrep01='" & TextoSql(DgvValores.Item(0, DgvValores.CurrentRow.Index).Value) & "'", "S").Trim

				' Any row in mgw10010 for this product blocks deletion. For an unsaved row prodId
				' is "NULL", so the query compares with NULL and finds nothing.
				If iclsDevuelveDts.DevuelveValor("Cidprodu01", "mgw10010", "WHERE Cidprodu01=" & NumeroSql(prodId), "S").Trim <> "NULL" Then
					MsgBox("existen movimientos relacionados con el producto", MsgBoxStyle.Critical)
					Exit Sub
				End If

				' DevuelveValor results are compared with the text "NULL" to mean that no row
				' matched.
				If codigoPro <> "NULL" Then

					' The product is positioned with fBuscaProducto first; only a result of 0
					' leads to fBorraProducto.
					Dim BuscadoOK As Integer = SDK_ADMW.fBuscaProducto(codigoPro)

					If BuscadoOK = 0 Then
						Dim respuesta As Integer
						respuesta = SDK_ADMW.fBorraProducto()
						If respuesta <> 0 Then
							Call MensajeError(respuesta)
						Else

							Dim caracteristicas As New ClsEnt_CaractValor
							Dim valorCaract As String = DgvValores.Item(5, DgvValores.CurrentRow.Index).Value
							caracteristicas.cidmodel01_caractvalor = iclsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text) & "'", "S").Trim
							caracteristicas.cidprodu_caractvalor = CInt(prodId)
							Dim guardaGrid As New ClsCDatCaractValor
							guardaGrid.eliminaRegistro(caracteristicas)

							DgvValores.Rows.RemoveAt(DgvValores.CurrentRow.Index)

						End If
					End If
				Else
					' The suffix is recomputed after removal. For example, "Camisa -R-M-03" now at
					' index 1 keeps everything through its last "-" and becomes "Camisa -R-M-02".
					DgvValores.Rows.RemoveAt(DgvValores.CurrentRow.Index)

					For i As Integer = 0 To DgvValores.RowCount - 1
						Dim codigoModelo As String = Mid(DgvValores.Item(0, i).Value, 1, DgvValores.Item(0, i).Value.ToString.LastIndexOf("-") + 1)
						If i < 9 Then
							codigoModelo = codigoModelo & "0" & i + 1
						Else
							codigoModelo = codigoModelo & i + 1
						End If
						DgvValores.Item(0, i).Value = codigoModelo
					Next

				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub
	''' <summary>
	''' Keeps the header grid's columns aligned with the value columns beneath them.
	''' </summary>
	Private Sub DgvValores_Scroll(sender As Object, e As ScrollEventArgs) Handles DgvValores.Scroll
		Try
			dgvEncabezado.HorizontalScrollingOffset = DgvValores.HorizontalScrollingOffset
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try

	End Sub

	Private Sub ToolStripButton8_Click(sender As Object, e As EventArgs) Handles ToolStripButton8.Click
		Me.Close()
		MyBase.Dispose()
	End Sub

	Private Sub DgvCaracteristicas_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvCaracteristicas.CellContentClick
		seleccion()
	End Sub
	''' <summary>
	''' Toggles the current characteristic. The Cestatus flag and the Cselect image always change
	''' together.
	''' </summary>
	Private Sub seleccion()
		If DgvCaracteristicas.Item("Cestatus", DgvCaracteristicas.CurrentRow.Index).Value = 1 Then
			DgvCaracteristicas.Item("Cselect", DgvCaracteristicas.CurrentRow.Index).Value = New Bitmap(My.Resources.nada)
			DgvCaracteristicas.Item("Cestatus", DgvCaracteristicas.CurrentRow.Index).Value = 0
		Else
			DgvCaracteristicas.Item("Cselect", DgvCaracteristicas.CurrentRow.Index).Value = New Bitmap(My.Resources.tick)
			DgvCaracteristicas.Item("Cestatus", DgvCaracteristicas.CurrentRow.Index).Value = 1
		End If
	End Sub

	Private Sub BtnModelo_Click(sender As Object, e As EventArgs) Handles BtnModelo.Click
		producto()
	End Sub
	''' <summary>
	''' The OdbConnection globals tell the search window which table and fields to use, so they must
	''' be set before BuscaF3; its results are then read back from FrmGen002_Busquedas.
	''' </summary>
	Private Sub producto()
		Try
			OdbConnection.GCampo1 = "Ccodigop01"
			OdbConnection.GCampo2 = "Cnombrep01"
			OdbConnection.GCampo3 = "Cidprodu01"
			OdbConnection.Gtabla = "mgw10005"
			OdbConnection.GCondicion = "WHERE "


			IClsConfiguraControl.BuscaF3(TxtCodigo, 0, 0, Nothing)
			TxtCodigo.Text = FrmGen002_Busquedas.GCodigo.Trim
			txtDescrip.Text = FrmGen002_Busquedas.GDescripcion.Trim

			' An empty code means the search produced no pick, so the grids are left as they are.
			If TxtCodigo.Text <> "" Then
				nuevo()
				' A model with rows in prinovioCaract_valor already has variants. They are shown and
				' the characteristic list is locked so the layout cannot change under them.
				If iclsDevuelveDts.DevuelveValor("Cidmodel01", "prinovioCaract_valor", "WHERE Cidmodel01=" & NumeroSql(FrmGen002_Busquedas.Gidentificador), "S").Trim <> "NULL" Then
					Dim modelo As String = FrmGen002_Busquedas.GCodigo.Trim
					desplegar(modelo)
					grbCaracteristicas.Enabled = False
				Else
					grbCaracteristicas.Enabled = True
					DgvCaracteristicas.Focus()
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub
	''' <summary>
	''' Shows the variants already stored for a model in prinovioCaract_valor, ordered by product id.
	''' </summary>
	Private Sub desplegar(ByRef codigo As String)
		'---------------------BusquedA---------------
		Try
			' The number of characteristics taken from the first record, which shapes the layout
			' and the column offsets for every row.
			Dim ultValRegistro As Integer = 0

			'OBTIENE TODOS LOS REGISTROS DEL MODELO SELECCIONADO
			Dim regTable As DataTable = iclsDevuelveDts.DevuelveDTS("Valorcarac,prinovioCaract_valor.cidprodu01", "prinovioCaract_valor" &
																	" INNER JOIN Mgw10005 ON prinovioCaract_valor.cidmodel01 = mgw10005.cidprodu01",
																	"WHERE Ccodigop01='" & TextoSql(codigo) & "' order by prinovioCaract_valor.cidprodu01", 0).Tables(0)

			' Existing rows go first so that a row is added for each stored record at index a.
			DgvValores.Rows.Clear()

			For a As Integer = 0 To regTable.Rows.Count - 1
				Dim entrada As String = regTable(a).Item(0).ToString.Trim

				' Stored lists end with ",", so "3-10,5-22," splits into three parts and Length -
				' 1 gives 2 characteristics.
				Dim separador() As String = entrada.Split(CChar(","))
				ultValRegistro = separador.Length - 1

				' The column layout is built only from the first record, so every stored variant
				' of the model is read with that record's characteristic order.
				If a = 0 Then
					ReDim ColumHeader(ultValRegistro - 1, 1)
					Dim count As Integer = 1
					While count < DgvValores.ColumnCount
						DgvValores.Columns.RemoveAt(count)
					End While
					count = 1
					While count < dgvEncabezado.ColumnCount
						dgvEncabezado.Columns.RemoveAt(count)
					End While
					'obteniendo el número de columnas a desplegar
					Dim iValores As Integer
					Dim contlimit As Integer
					Dim renglones As Integer
					Dim color As Color

					iValores = 0
					contlimit = 0
					color = Color.Wheat

					For renglones = 0 To ultValRegistro - 1

						Dim caracteristicaGrid As String = separador(renglones)
						' This keeps the text before the last "-", so "3-10" yields idcaract "3".
						caracteristicaGrid = Mid(caracteristicaGrid, 1, caracteristicaGrid.LastIndexOf("-"))

						Dim dtstemp As DataTable = iclsDevuelveDts.DevuelveDTS("prinovioC.descrip,prinovioV.descripcor,prinovioV.descriplar",
										   "tkscaracteristicas as prinovioC INNER JOIN tksvalorcaracteristicas as prinovioV ON prinovioC.idcaract = prinovioV.idcaract",
										   "WHERE prinovioC.idcaract=" & NumeroSql(caracteristicaGrid), 0).Tables(0)
						'Columna EN el grid
						Dim l As Integer = 0
						Dim campotemp As String
						Dim columna As DataGridViewColumn
						contlimit = contlimit + dtstemp.Rows.Count

						' This is the same cumulative scheme as btnCarac_Click; here iValores
						' counts characteristics and contlimit counts value columns.
						ColumHeader(iValores, 0) = contlimit
						ColumHeader(iValores, 1) = CInt(caracteristicaGrid)
						'Se ponen las caracteristicas en el grid
						For Each registro As DataRow In dtstemp.Rows

							columna = New DataGridViewImageColumn()
							columna.Name = registro.Item(1).ToString.Trim & l
							columna.ToolTipText = registro.Item(2).ToString.Trim
							columna.Width = 15
							columna.HeaderText = registro.Item(1).ToString.Trim
							columna.HeaderCell.Style.BackColor = color
							Dim aux As String = registro.Item(1).ToString.Trim
							'---Palomeando el modelo correspondiente---
							DgvValores.Columns.Add(columna)
							l = l + 1
						Next

						columna = New DataGridViewTextBoxColumn()
						columna.Name = dtstemp(0).Item(0).ToString.Trim & (renglones)
						columna.Width = 50 * l
						columna.HeaderText = dtstemp(0).Item(0).ToString.Trim
						columna.HeaderCell.Style.BackColor = color
						campotemp = dtstemp(0).Item(0).ToString.Trim

						'Meter columnas en encabezado
						For i As Integer = 0 To DgvCaracteristicas.RowCount - 1
							' A matching name only sets the Cselect image. Cestatus is left
							' unchanged, and the list is disabled afterwards anyway.
							If DgvCaracteristicas.Item("Ccaract", i).Value.ToString.Trim = campotemp.Trim Then
								DgvCaracteristicas.Item("Cselect", i).Value = New Bitmap(My.Resources.tick)
								Exit For
							End If
						Next

						If color = Color.Wheat Then
							color = Color.PapayaWhip
						Else
							color = Color.Wheat
						End If

						dgvEncabezado.Columns.Add(columna)
						iValores = iValores + 1

					Next

					' This adds n + 1 hidden text columns and then Estatus, giving the same
					' offsets that ponSelec and tsbGuardar_Click expect.
					For i As Integer = 0 To (ColumHeader.Length / 2)
						Dim col As New DataGridViewTextBoxColumn
						col.Name = "descrip" & i + 1
						col.Width = 151
						col.HeaderText = "descrip" & i + 3
						col.Visible = False
						DgvValores.Columns.Add(col)

						Dim colEn As DataGridViewColumn = New DataGridViewTextBoxColumn()
						colEn.Name = "descrip" & i + 4
						colEn.Width = 1
						colEn.HeaderText = "descrip" & i + 1
						colEn.Visible = False
						dgvEncabezado.Columns.Add(colEn)
					Next

					Dim campoEs As New DataGridViewTextBoxColumn
					campoEs.Name = "Estatus"
					campoEs.Width = 3
					campoEs.HeaderText = "Estatus"
					campoEs.Visible = False
					DgvValores.Columns.Add(campoEs)

					Dim campoEnEs As DataGridViewColumn = New DataGridViewTextBoxColumn
					campoEnEs.Name = "Estatus"
					campoEnEs.Width = 10000
					campoEnEs.HeaderText = "Estatus"
					campoEnEs.Visible = False
					dgvEncabezado.Columns.Add(campoEnEs)

				End If
				' Column 0 gets the stored product's name, looked up by the product id in the
				' second field.
				DgvValores.Rows.Add()
				DgvValores.Item(0, a).Value = iclsDevuelveDts.DevuelveValor("Cnombrep01", "Mgw10005", "WHERE Cidprodu01=" & NumeroSql(regTable(a).Item(1)), "S").Trim

				Dim long_ListCarac As String = regTable(a).Item(0).ToString.Trim
				Dim listaCarac As String = long_ListCarac

				'desplegando codigo del modelo Y datos caracristicos en el dataGrid
				Dim carac() As String = long_ListCarac.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)

				' lim = ColumnCount - (n + 3) is the number of value columns. They all start blank
				' before the stored values are ticked.
				For m As Integer = 1 To DgvValores.ColumnCount - (ultValRegistro + 3)
					DgvValores.Item(m, a).Value = New Bitmap(My.Resources.nada)
				Next

				Dim ini As Integer = 1
				Dim lim As Integer = DgvValores.ColumnCount - (ultValRegistro + 3)

				For j As Integer = 0 To carac.Length - 1
					' This takes the text after the last "-", so "3-10" yields idvalor "10".
					long_ListCarac = Mid(carac(j), carac(j).LastIndexOf("-") + 2)

					Dim campotemp As String = Mid(carac(j), 1, carac(j).LastIndexOf("-"))

					' The first value column, across all characteristics, whose header equals the
					' stored value's short description is ticked. Its text goes into the next
					' hidden value column and the whole list goes into ColumnCount - 2.
					For k As Integer = 1 To lim

						Dim campoAux As String = DgvValores.Columns(k).HeaderText
						Dim String_caracteristicaTemp As String = iclsDevuelveDts.DevuelveValor("Descripcor", "tksvalorcaracteristicas",
										"WHERE idcaract=" & NumeroSql(campotemp) & "AND idvalor=" & NumeroSql(long_ListCarac), "S").Trim

						If campoAux = String_caracteristicaTemp Then
							DgvValores.Item(k, a).Value = New Bitmap(My.Resources.tick)
							DgvValores.Item(lim + ini, a).Value = campoAux
							DgvValores.Item(DgvValores.ColumnCount - 2, a).Value = listaCarac
							ini = ini + 1
							Exit For
						End If
					Next
					' Marking the row as stored makes ponSelec refuse edits and makes
					' tsbGuardar_Click skip the row.
					DgvValores.Item(DgvValores.ColumnCount - 1, a).Value = "1"
				Next

			Next
			' Rows loaded here sit before iPosIni, so saving starts after them.
			iPosIni = DgvValores.RowCount

		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
		insertar()

	End Sub

	Private Sub insertar()
		If TxtCodigo.Text <> "" Then
			' More than two columns means a characteristic layout has been built.
			If DgvValores.ColumnCount > 2 Then
				insertaColumna()
			Else
				ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "No ha seleccionado caracteristicas", 330)
			End If
		Else
			ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "No hay modelo seleccionado", 341)
		End If
		PictureBox2.Focus()
	End Sub

	''' <summary>
	''' Adds an empty variant row. When rows exist, the last row must first differ in code from
	''' every other row and have a value for every characteristic.
	''' </summary>
	Private Sub insertaColumna()
		Try

			'insertarRegsitro--
			If DgvValores.RowCount > 0 Then
				' Dropping the last three characters removes the "-NN" row suffix, so "Camisa
				' -R-M-01" is compared as "Camisa -R-M".
				Dim codigoModelo As String = Mid(DgvValores.Item(0, DgvValores.RowCount - 1).Value, 1, Len(DgvValores.Item(0, DgvValores.RowCount - 1).Value) - 3)
				For i As Integer = 0 To DgvValores.RowCount - 2
					If codigoModelo = Mid(DgvValores.Item(0, i).Value, 1, Len(DgvValores.Item(0, i).Value) - 3) Then
						ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "Ya existe código de producto... intenta otra combinación", 2)
						Exit Sub
					End If
				Next

				Dim j As Integer = 1
				' j walks dgvEncabezado from column 1, whose columns follow the characteristic
				' order, so the message names the characteristic that is missing a value.
				For i As Integer = DgvValores.ColumnCount - ((ColumHeader.Length / 2) + 2) To DgvValores.ColumnCount - 3
					Dim valorCelda As String = DgvValores.Item(i, DgvValores.RowCount - 1).Value
					If DgvValores.Item(i, DgvValores.RowCount - 1).Value = "" Then
						ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "Falta seleccionar un valor de la caracteristica " & dgvEncabezado.Columns(j).HeaderText, 342)
						Exit Sub
					End If
					j = j + 1
				Next
			End If

			DgvValores.Rows.Add()
			DgvValores.Item(0, DgvValores.RowCount - 1).Value = txtDescrip.Text


			' Only the value image columns, 1 through N, get the blank image; the hidden columns
			' stay empty.
			For i As Integer = 1 To (DgvValores.Columns.Count - 3 - ((ColumHeader.Length) / 2))
				DgvValores.Item(i, DgvValores.RowCount - 1).Value = New Bitmap(My.Resources.nada)
			Next
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
		Try
			' Moves the current characteristic up one place. The order here decides column order,
			' and so the order of values in the generated codes.
			If DgvCaracteristicas.CurrentRow.Index > 0 Then
				despliega(DgvCaracteristicas.CurrentRow.Index, DgvCaracteristicas.CurrentRow.Index - 1)
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
		Try
			If DgvCaracteristicas.CurrentRow.Index < DgvCaracteristicas.RowCount - 1 Then
				despliega(DgvCaracteristicas.CurrentRow.Index, DgvCaracteristicas.CurrentRow.Index + 1)
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	''' <summary>
	''' Swaps code, name and status between rows actual and anterior and redraws each Cselect image
	''' from the status it now holds. The current cell then moves to anterior so that the moved
	''' characteristic stays selected.
	''' </summary>
	Public Sub despliega(ByRef actual As Integer, ByRef anterior As Integer)
		Dim ValorCambio1 As String = DgvCaracteristicas.Item("Ccaract", actual).Value
		Dim ValorCambio2 As Byte = DgvCaracteristicas.Item("Cestatus", actual).Value
		Dim ValorCambio3 As String = DgvCaracteristicas.Item("Ccodigo", actual).Value
		DgvCaracteristicas.Item("Ccaract", actual).Value = DgvCaracteristicas.Item("Ccaract", anterior).Value
		DgvCaracteristicas.Item("Cestatus", actual).Value = DgvCaracteristicas.Item("Cestatus", anterior).Value
		DgvCaracteristicas.Item("Ccodigo", actual).Value = DgvCaracteristicas.Item("Ccodigo", anterior).Value
		If DgvCaracteristicas.Item("Cestatus", anterior).Value = 1 Then
			DgvCaracteristicas.Item("Cselect", actual).Value = New Bitmap(My.Resources.tick)
		Else
			DgvCaracteristicas.Item("Cselect", actual).Value = New Bitmap(My.Resources.nada)
		End If

		DgvCaracteristicas.Item("Ccaract", anterior).Value = ValorCambio1
		DgvCaracteristicas.Item("Cestatus", anterior).Value = ValorCambio2
		DgvCaracteristicas.Item("Ccodigo", anterior).Value = ValorCambio3
		If ValorCambio2 = 1 Then
			DgvCaracteristicas.Item("Cselect", anterior).Value = New Bitmap(My.Resources.tick)
		Else
			DgvCaracteristicas.Item("Cselect", anterior).Value = New Bitmap(My.Resources.nada)
		End If

		DgvCaracteristicas.CurrentCell = DgvCaracteristicas.Item(0, anterior)
	End Sub

	''' <summary>
	''' Checks the last row like insertaColumna, then creates a product for each unsaved row from
	''' iPosIni on and passes the collected links to agregarValor.
	''' </summary>
	Private Sub tsbGuardar_Click(sender As Object, e As EventArgs) Handles tsbGuardar.Click

		If DgvValores.RowCount > 0 Then
			Dim codigoModelo As String = Mid(DgvValores.Item(0, DgvValores.RowCount - 1).Value, 1, Len(DgvValores.Item(0, DgvValores.RowCount - 1).Value) - 3)
			For i As Integer = 0 To DgvValores.RowCount - 2
				If codigoModelo = Mid(DgvValores.Item(0, i).Value, 1, Len(DgvValores.Item(0, i).Value) - 3) Then
					ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "Ya existe código de producto... intenta otra combinación", 322)
					Exit Sub
				End If
			Next

			Dim j As Integer = 1
			For i As Integer = DgvValores.ColumnCount - 2 - ((ColumHeader.Length) / 2) To DgvValores.ColumnCount - 3
				Dim valorCelda As String = DgvValores.Item(i, DgvValores.RowCount - 1).Value
				If DgvValores.Item(i, DgvValores.RowCount - 1).Value = "" Then
					ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "Falta seleccionar un valor de la caracteristica " & dgvEncabezado.Columns(j).HeaderText, 329)
					Exit Sub
				End If
				j = j + 1
			Next

			Dim hayError As Boolean = False
			' Math.Max turns the initial -1 into 0.
			For i As Integer = Math.Max(iPosIni, 0) To DgvValores.RowCount - 1
				Dim codigoProd As String = Nothing
				If DgvValores.Item(DgvValores.ColumnCount - 1, i).Value <> "1" Then
					' The new product's code is the model code plus "-" and the two-digit row
					' number, so row index 0 of model "M1" gives "M1-01".
					If i + 1 < 10 Then
						codigoProd = "-" & "0" & i + 1
					Else
						codigoProd = "-" & i + 1
					End If

					Dim idunida As String = iclsDevuelveDts.DevuelveValor("Cidunida01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text.Trim) & "'", "S")
					' The variant takes the model's unit, and its name comes from column 0.
					Dim CodigoPRODUCTO As Integer = AltaProd(TxtCodigo.Text & codigoProd, DgvValores.Item(0, i).Value, "0", idunida)

					' AltaProd returns 0 on success. Only then is the link built and the row
					' marked as stored; any other code is shown by MensajeError.
					If CodigoPRODUCTO = 0 Then
						Dim caracteristicas As New ClsEnt_CaractValor
						caracteristicas.cidmodel01_caractvalor =
							iclsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text) & "'", "S")

						caracteristicas.cidprodu_caractvalor =
							iclsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text & codigoProd) & "'", "S")

						' The "idcaract-idvalor," list from the hidden column is what desplegar
						' later splits apart.
						caracteristicas.valorcarac_caractvalor = DgvValores.Item(DgvValores.ColumnCount - 2, i).Value
						productoModelo.Add(caracteristicas)
						DgvValores.Item(DgvValores.ColumnCount - 1, i).Value = "1"

					Else
						Call MensajeError(CodigoPRODUCTO)
						hayError = True
					End If
				End If

			Next


			' agregarValor is called even after an error; rows that failed were not added to the
			' list.
			Dim guardaGrid As New ClsCDatCaractValor
			guardaGrid.agregarValor(productoModelo)
			If Not hayError Then
				ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "Operación satisfactoria", 1)
			End If
		Else
			ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "No existe ningún elemento para guardar", 327)
		End If

	End Sub

	''' <summary>
	''' Creates a product through SDK_ADMW by setting its fields between fInsertaProducto and
	''' fGuardaProducto.
	''' </summary>
	Private Function AltaProd(ByRef codigoP As String, ByRef descrip As String, ByRef iva As String, ByRef idUnidad As String) As Integer
		' Creando un nuevo Produto
		Dim lResp As Integer
		Dim Fecha_seleccionada As Date = Now

		lResp = SDK_ADMW.fInsertaProducto()

		' Asignando los Campos
		lResp = SDK_ADMW.fSetDatoProducto("CCODIGOP01", codigoP)
		lResp = SDK_ADMW.fSetDatoProducto("CNOMBREP01", descrip)
		' The creation date is written as month/day/year.
		lResp = SDK_ADMW.fSetDatoProducto("CFECHAAL01", Fecha_seleccionada.ToString("MM/dd/yyyy"))
		lResp = SDK_ADMW.fSetDatoProducto("CTIPOPRO01", "1")
		lResp = SDK_ADMW.fSetDatoProducto("CMETODOC01", "7")
		lResp = SDK_ADMW.fSetDatoProducto("CSTATUSP01", "1")
		lResp = SDK_ADMW.fSetDatoProducto("CIMPUESTO1", iva)
		lResp = SDK_ADMW.fSetDatoProducto("Cidunida01", idUnidad)


		' Guardando el Producto
		lResp = SDK_ADMW.fGuardaProducto()

		' Each call overwrites lResp, so only the result of fGuardaProducto is returned.
		AltaProd = lResp

	End Function

	Private Sub TxtCodigo_GotFocus(sender As Object, e As EventArgs) Handles TxtCodigo.GotFocus
		ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "", 2)
	End Sub

	Private Sub TxtCodigo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtCodigo.KeyPress
		' Enter moves focus on, which fires TxtCodigo_LostFocus and its code validation.
		If e.KeyChar = ChrW(Keys.Enter) Then
			SendKeys.Send("{TAB}")
		End If
	End Sub

	Private Sub TxtCodigo_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtCodigo.KeyUp
		' F3 opens the product search, the same as BtnModelo.
		If e.KeyCode = Keys.F3 Then
			BtnModelo.Focus()
			producto()
		End If
	End Sub

	Private Sub TxtCodigo_LostFocus(sender As Object, e As EventArgs) Handles TxtCodigo.LostFocus
		Try
			If TxtCodigo.Text <> "" Then
				' An unknown code leaves the grids untouched and shows a message.
				If iclsDevuelveDts.DevuelveValor("Ccodigop01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text) & "'", "S").Trim = "NULL" Then
					ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "el código de producto no existe... intenta de nuevo", 2)
					PictureBox2.Focus()
				Else
					txtDescrip.Text = iclsDevuelveDts.DevuelveValor("Cnombrep01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text) & "'", "S").Trim
					Dim modelo As String = iclsDevuelveDts.DevuelveValor("Cidprodu01", "Mgw10005", "WHERE Ccodigop01='" & TextoSql(TxtCodigo.Text) & "'", "S").Trim

					nuevo()

					' This repeats producto's branch, but with the id of the typed code.
					If iclsDevuelveDts.DevuelveValor("Cidmodel01", "prinovioCaract_valor", "WHERE Cidmodel01=" & NumeroSql(modelo), "S").Trim <> "NULL" Then
						Dim modeloString As String = TxtCodigo.Text.Trim
						desplegar(modeloString)
						grbCaracteristicas.Enabled = False
					Else
						grbCaracteristicas.Enabled = True
						DgvCaracteristicas.Focus()
					End If
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message)
		End Try
	End Sub

	Private Sub tsbNuevo_Click(sender As Object, e As EventArgs) Handles tsbNuevo.Click
		TxtCodigo.Text = ""
		txtDescrip.Text = ""
		' This resets the save start to the first row.
		iPosIni = 0
		nuevo()
		ICLSLlenacontrol.Mensaje(LblInfo, PictureBox2, "", 373)
	End Sub

	''' <summary>
	''' Empties both grids back to column 0 and blanks every Cselect image. Cestatus values are
	''' kept.
	''' </summary>
	Private Sub nuevo()

		grbCaracteristicas.Enabled = True
		DgvValores.Rows.Clear()
		'borrando todas las columnas creadas en las modificaciones anteriores
		Dim i As Integer = 1
		While i < DgvValores.ColumnCount
			DgvValores.Columns.RemoveAt(i)
		End While
		i = 1
		While i < dgvEncabezado.ColumnCount
			dgvEncabezado.Columns.RemoveAt(i)
		End While
		' Only the images are reset here; a characteristic ticked before remains flagged in
		' Cestatus.
		For j As Integer = 0 To DgvCaracteristicas.RowCount - 1
			DgvCaracteristicas.Item("Cselect", j).Value = New Bitmap(My.Resources.nada)
		Next
	End Sub

	Private Sub DgvCaracteristicas_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvCaracteristicas.KeyDown
		' Enter always unticks the current characteristic, while Space always ticks it.
		If e.KeyCode = Keys.Enter Then
			DgvCaracteristicas.Item("Cselect", DgvCaracteristicas.CurrentRow.Index).Value = New Bitmap(My.Resources.nada)
			DgvCaracteristicas.Item("Cestatus", DgvCaracteristicas.CurrentRow.Index).Value = 0
		End If
	End Sub

	Private Sub DgvCaracteristicas_KeyPress(sender As Object, e As KeyPressEventArgs) Handles DgvCaracteristicas.KeyPress
		If e.KeyChar = ChrW(Keys.Space) Then
			DgvCaracteristicas.Item("Cselect", DgvCaracteristicas.CurrentRow.Index).Value = New Bitmap(My.Resources.tick)
			DgvCaracteristicas.Item("Cestatus", DgvCaracteristicas.CurrentRow.Index).Value = 1
		End If
	End Sub

	Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click

	End Sub

	''' <summary>
	''' Doubles single quotes so the value can sit inside a '...' SQL literal; for example, O'Neil
	''' becomes O''Neil.
	''' </summary>
	Private Function TextoSql(ByVal valor As Object) As String
		Return Replace(Convert.ToString(valor), "'", "''")
	End Function

	''' <summary>
	''' Returns canonical integer text or "NULL". " 42 " gives "42", "+7" gives "7" and "4a" gives
	''' "NULL". The Trim is needed because only a leading sign is allowed by the parse.
	''' </summary>
	Private Function NumeroSql(ByVal valor As Object) As String
		Dim numero As Long
		If Long.TryParse(Convert.ToString(valor).Trim, System.Globalization.NumberStyles.AllowLeadingSign, System.Globalization.CultureInfo.InvariantCulture, numero) Then
			Return numero.ToString(System.Globalization.CultureInfo.InvariantCulture)
		End If
		Return "NULL"
	End Function
End Class
