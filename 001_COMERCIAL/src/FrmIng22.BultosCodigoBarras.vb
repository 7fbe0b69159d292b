' Handles part of the bundle barcode form: the controls inside a panel are rescaled against the
' last panel size kept in CW and CH, the pieces-per-bundle box derives the bundle count from the
' total to produce, and the next barcode is chosen from a configured value and the highest stored
' coupon barcode.
Partial Public Class FrmIng22
    Inherits System.Windows.Forms.Form

    Private Sub resize_control(ByVal pnl As Panel)
        Dim tmrx, tmry As Double
        tmrx = 0
        tmry = 0
        ' While CW and CH are both zero, both factors stay zero, so the controls are left as they
        ' are and only the size is recorded. Example: a panel going from 400 to 500 wide gives
        ' 0.25, so a 100-wide control becomes 125.
        If CW <> 0 Or CH <> 0 Then
            tmrx = (pnl.Width - CW) / CW
            tmry = (pnl.Height - CH) / CH
        End If
        For Each ctr In pnl.Controls
            ctr.Width += CInt(ctr.Width * tmrx)
            ctr.Height += CInt(ctr.Height * tmry)
            ctr.Left += CInt(ctr.Left * tmrx)
            ctr.Top += CInt(ctr.Top * tmry)
        Next
        ' Storing the new size makes the next call scale relative to this one.
        CW = pnl.Width
        CH = pnl.Height
    End Sub

    Private Sub TxtPzaxBulto_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPzaxBulto.KeyPress
        Valida_numeros(sender, e)
    End Sub

    Private Sub TxtPzaxBulto_KeyUp(sender As Object, e As KeyEventArgs) Handles TxtPzaxBulto.KeyUp
        Dim pzasBulto As Double
        If Double.TryParse(TxtPzaxBulto.Text, pzasBulto) Then
            If pzasBulto > 0 Then
                ' An empty total counts as zero, so any positive piece count is then rejected.
                If pzasBulto <= Convert.ToDouble(IIf(TxtTotalProducir.Text = "", 0, TxtTotalProducir.Text)) Then
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 3)
                    ' Example: a total of 105 with 10 per bundle gives 10.5, rounded up to 11
                    ' bundles.
                    txtTotalBultos.Text = Math.Ceiling(Convert.ToDouble(TxtTotalProducir.Text) / pzasBulto)
                Else
                    ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "Las piezas por bulto, debe ser menor al total a producir", 4)
                    limpiar()
                End If
            Else
                limpiar()
            End If
        Else
            limpiar()
        End If
    End Sub

    Private Sub FrmIng22_MouseHover(sender As Object, e As EventArgs) Handles Me.MouseHover
        ICLSLlenaControl.Mensaje(LblInfo, picMensajes, "", 6)
    End Sub

    Private Function max_barcode() As Object
        Dim cBarCode As Integer = 10000
        Dim CurrentCode As Integer = 0
        Dim MaxCode As Integer = 0

        cBarCode = iClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "where validar = 1 and ctipodoc = 662", "S")
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Dim CP = iClsDevuelveDts.DevuelveValor("max(Cod_barra)", "tblCupones", "", "S")
            ' When no coupon barcode exists the lookup gives "NULL", and numbering starts at
            ' 10000000.
            MaxCode = IIf(CP = "NULL", 10000000, CP)
        Else
            MaxCode = iClsDevuelveDts.DevuelveValor("isnull(max(cast(Cod_barra as int)), 0)", "tblCupones", "", "S")
        End If

        ' Example: with a configured 5000 and a stored maximum of 12000, the result is 12001. With
        ' a configured 20000, the result is 20000.
        If cBarCode > MaxCode Then
            CurrentCode = cBarCode
        Else
            CurrentCode = MaxCode + 1
        End If

        max_barcode = CurrentCode
    End Function

End Class
