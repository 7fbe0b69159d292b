' Modos de consulta y el registro del folio de embarques.
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    ' estatus de CLSdevuelveDts.DevuelveDTS (en la ruta SQL no cambia la consulta).
    Private Enum EnumTipoSql As Byte
        sqlAdminPaq = 0
        sqlAdminConta = 1
    End Enum

    ''' <summary>
    ''' El último folio de embarque se guarda en tblconfiguraciontk (ident 19, ctipodoc 1000); damefolio
    ''' sólo lo actualiza, así que aquí se crea el renglón si aún no existe.
    ''' </summary>
    Private Sub sp_GeneraFolio()
        If IClsDevuelveDts.DevuelveValor("COUNT(*)", "tblconfiguraciontk", "WHERE ident=19 AND ctipodoc=1000", "S").Trim = "0" Then
            Call IClsManttoTablas.operacion("INSERT INTO tblconfiguraciontk (ident,valor,descrip,validar,ctipodoc) VALUES (19,0,'Folio de embarques',0,1000)")
        End If
    End Sub
End Class
