Imports System.Drawing.Drawing2D

''' <summary>
''' Paints gradient bars into a DataGridView cell from a CellPainting handler and sets e.Handled
''' so the grid skips its own painting.
''' </summary>
Public Class clsBar

  ''' <summary>
  ''' Without a percentage, the whole cell gets the gradient with no border.
  ''' </summary>
  Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs)
    PintaDegradado(oColor, e, -1, "")
  End Sub
  Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal iPorcentaje As Integer, ByVal sTitulo As String)
    Dim aColores(0) As Color
    aColores(0) = oColor

    Dim aPorcentajes(0) As Integer
    aPorcentajes(0) = iPorcentaje
    Dim sTexto(0) As String
    sTexto(0) = sTitulo

    ' -1 means no percentage, and the empty percentage array sends the painter down its full-cell branch.
    If iPorcentaje = -1 Then
      Dim aPorcentajes1() As Integer = {}
      Dim distribucion() As String = {sTitulo}
      PintaDegradado(aColores, e, aPorcentajes1, distribucion)
    Else
      PintaDegradado(aColores, e, aPorcentajes, sTexto)
    End If

  End Sub
  ''' <summary>
  ''' The second value is drawn as a narrow solid marker, for example a target, over the bar.
  ''' </summary>
  Public Shared Sub PintaDegradado(ByVal oColor As Color, ByVal e As DataGridViewCellPaintingEventArgs, ByVal iPorcentaje As Integer, ByVal iObjetivo As Integer, ByVal oColorObjetivo As Color, ByVal sTexto As String, ByVal sObjetivo As String)
    Dim aColores(1) As Color
    aColores(0) = oColor
    aColores(1) = oColorObjetivo
    Dim aPorcentajes(1) As Integer
    aPorcentajes(0) = iPorcentaje
    aPorcentajes(1) = iObjetivo
    Dim sTextos(1) As String
    sTextos(0) = sTexto
    sTextos(1) = sObjetivo

    PintaDegradado(aColores, e, aPorcentajes, sTextos)
  End Sub

  Private Shared Sub PintaDegradado(ByVal aColores() As Color, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs,
                                    ByVal aPorcentajes() As Integer, ByVal sTexto() As String)
    Dim degradadoPos As LinearGradientBrush = Nothing
    Dim degradadoNeg As LinearGradientBrush = Nothing
    Dim degradadorSolido As LinearGradientBrush = Nothing

    Dim oColor As Color
    oColor = aColores(0)

    Try

      'Calculo un rectangulo más pequeño para respetar los bordes de la celda  
      Dim rect As New Rectangle(e.CellBounds.X - 1,
                                e.CellBounds.Y - 1,
                                e.CellBounds.Width, e.CellBounds.Height)
      Dim rectPos As Rectangle
      Dim rectNeg As Rectangle
      Dim rectSolido As Rectangle
      Dim rectBorde As Rectangle
      Dim iporcentaje, iPorcentajeNeg As Integer
      Dim bBorde As Boolean
      Dim sTexto1 As String
      Dim Arial10 As Font
      Dim rectObjetivo As Rectangle

      ' Values over 100 are capped so the bar stays inside the cell; negative values are left as
      ' they are and draw no bar.
      For i As Integer = 0 To aPorcentajes.Length - 1
        If aPorcentajes(i) > 100 Then aPorcentajes(i) = 100
      Next

      'Color para cuando sea el valor positivo  
      rectBorde = Nothing
      iporcentaje = 0
      bBorde = False
      If aPorcentajes.Length > 0 Then
        bBorde = True
        iporcentaje = aPorcentajes(0)
        'Paso 1 guardo el area positiva en porcentaje del total ancho  
        If iporcentaje > 0 Then
          ' Adding 0.49 before CInt rounds almost every fraction up. With an inner width of 50
          ' and 33%, 16.5 plus 0.49 gives 16.99, so the bar is 17 px wide.
          rectPos = New Rectangle(rect.X + 2, rect.Y + 2, CInt((rect.Width - 4) * iporcentaje * 0.01 + 0.49), CInt((rect.Height - 4) / 2))
          'limito el tamaño del primer grafico  
          If rectPos.Width > rect.Width - 4 Then rectPos.Width = rect.Width - 4

          'Paso 2 creo los rectangulos necesarios para el degradado vertical para hacer el efecto de 3D en el grafico  
          rectNeg = New Rectangle(rect.X + 2, rectPos.Bottom - 1, rectPos.Width, rect.Height - 3 - rectPos.Height)
          'paso 3 creo el rectangulo de toda la superficie de la celda para dibujar un borde de referencia  
          rectObjetivo = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)

          'Paso 5 creo los degradados  
          degradadoPos = New LinearGradientBrush(rectPos, Color.White, Color.FromArgb(150, oColor), LinearGradientMode.Vertical)
          ' The lower half starts one pixel above the upper half's bottom so no gap shows
          ' between the two gradients.
          degradadoNeg = New LinearGradientBrush(rectNeg, oColor, Color.FromArgb(150, oColor), LinearGradientMode.Vertical)

        End If

        'El porcentaje negativo  
        If aPorcentajes.Length > 1 Then
          iPorcentajeNeg = aPorcentajes(1)
          ' Example: with an inner width of 100 at 80%, Math.Round(80.49) gives 80, so the
          ' marker ends at rect.X + 82.
          Dim anchoNeg As Integer = CInt(rect.X + 2 + Math.Round((rect.Width - 4) * iPorcentajeNeg * 0.01 + 0.49))
          Dim posXX1 As Integer = anchoNeg - 3

          ' The marker is 3 px wide and ends at anchoNeg; this keeps its left edge from starting
          ' before the inner area.
          If posXX1 < rect.X + 2 Then posXX1 = rect.X + 2

          rectSolido = New Rectangle(posXX1, rect.Y + 2, anchoNeg - posXX1, rect.Height - 4)

          degradadorSolido = New LinearGradientBrush(rectSolido, Color.FromArgb(100, aColores(1)), aColores(1), LinearGradientMode.Horizontal)
        End If

        'El rectangulo para el borde total  
        rectBorde = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)

      Else
        ' Full-cell branch: two halves cover the whole cell and no border is drawn.
        rectPos = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 1, CInt(rect.Height / 2))
        rectNeg = New Rectangle(rect.X + 1, rectPos.Bottom - 1, rect.Width - 1, rect.Height - rectPos.Height)
        rectObjetivo = New Rectangle(rect.X + 1, rect.Y + 1, rect.Width - 1, rect.Height)
        'Paso 5 creo los degradados  
        degradadoPos = New LinearGradientBrush(rectPos, Color.White, Color.FromArgb(150, oColor), LinearGradientMode.Vertical)
        degradadoNeg = New LinearGradientBrush(rectNeg, oColor, Color.FromArgb(150, oColor), LinearGradientMode.Vertical)
      End If

      'Dibujo el fondo  
      e.PaintBackground(e.CellBounds, True)


      If bBorde Then

        e.Graphics.DrawRectangle(Pens.DimGray, rectBorde)

      End If

      'Si tengo degradado lo dibujo  
      If degradadoPos IsNot Nothing Then

        ' The white fill under the bar makes the unfilled remainder show as white inside the
        ' border.
        e.Graphics.FillRectangle(Brushes.White, rectObjetivo)

        'Paso 6 dibujo los rectangulos con el relleno 3D 
        e.Graphics.FillRectangle(degradadoPos, rectPos)
        e.Graphics.FillRectangle(degradadoNeg, rectNeg)
      End If

      'finalmente si hay degradado lo pinto  
      If degradadorSolido IsNot Nothing Then
        ' The marker is painted after the bar so it stays visible on top of it.
        e.Graphics.FillRectangle(degradadorSolido, rectSolido)
      End If

      'Paint del resto (la selección...)  
      e.PaintContent(rect)

      'Paso 7 borde  

      e.Paint(rect, DataGridViewPaintParts.Border)

      sTexto1 = sTexto(0)

      'Añado una fuente  
      Arial10 = New Font("arial", 10, FontStyle.Regular)
      ' The text is drawn last so it sits on top of the bar and the marker.
      TextRenderer.DrawText(e.Graphics, sTexto1, Arial10, e.CellBounds, e.CellStyle.ForeColor)
      Arial10.Dispose()

      'Marco la celda como pintada  
      e.Handled = True
    Catch ex As Exception
      ' Errors are only written to debug output; e.Handled then stays False and the grid paints
      ' the cell itself.
      Debug.Print(ex.Message)
    Finally
      ' The brushes are disposed on every path because each one holds a GDI+ handle.
      If degradadoPos IsNot Nothing Then degradadoPos.Dispose() : degradadoPos = Nothing
      If degradadoNeg IsNot Nothing Then degradadoNeg.Dispose() : degradadoNeg = Nothing
      If degradadorSolido IsNot Nothing Then degradadorSolido.Dispose() : degradadorSolido = Nothing
    End Try
  End Sub

End Class
