''' <summary>
''' Embarques de una fecha (la que FrmEmb01 "Ver embarques" pone en txtFecha): el escogido se carga
''' en la hoja de embarque (folio, unidad, elaboró, instrucciones y estatus).
''' </summary>
Public Class FrmEmb02
    Private Sub FrmEmb02_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            dgvEmbarques.DataSource = Embarques(CDate(txtFecha.Text))
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>Folio, unidad, nombre de la unidad, elaboró, instrucciones y estatus de los embarques del día.</summary>
    Public Function Embarques(fecha As Date) As DataTable
        Return ClsFuncionesTK.ConsultaParametros("SELECT E.Folio,E.Unidad,U.Nombre,E.Elaboro,E.Instruccio,E.Estatus " &
                                                 "FROM doc_embarque AS E INNER JOIN Cat_Unidades AS U ON E.Unidad=U.Unidad " &
                                                 "WHERE E.Fecha=@p0 ORDER BY E.Folio", fecha.Date)
    End Function

    ''' <summary>Pasa el embarque del renglón a la hoja de embarque que abrió este diálogo.</summary>
    Public Sub CargaEmbarque(fila As DataRowView, hoja As FrmEmb01)
        hoja.dtpEmbarques.Value = CDate(txtFecha.Text)
        hoja.txtFolio.Text = fila("Folio").ToString.Trim
        hoja.TxtCodUni.Text = fila("Unidad").ToString.Trim
        hoja.txtNomUni.Text = fila("Nombre").ToString.Trim
        hoja.TxtElabora.Text = fila("Elaboro").ToString.Trim
        hoja.txtInstruccion.Text = fila("Instruccio").ToString
        hoja.txtEstatus.Text = fila("Estatus").ToString.Trim
    End Sub

    Private Sub btnAceptar_Click(sender As Object, e As EventArgs) Handles btnAceptar.Click, dgvEmbarques.DoubleClick
        If dgvEmbarques.CurrentRow Is Nothing Then Exit Sub
        CargaEmbarque(CType(dgvEmbarques.CurrentRow.DataBoundItem, DataRowView), If(TryCast(Me.Owner, FrmEmb01), My.Forms.FrmEmb01))
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
