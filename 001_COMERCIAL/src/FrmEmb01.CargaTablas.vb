' Loads the lookup data for the "Hoja de embarque" form and handles its startup and teardown. On
' load it sets up the form, reads the unit-decimals setting and starts BackgroundWorker1.
' LlenarTablas fills the shared fields dtDocumento, dtProducto, dtEmbarque and dtDirecion from one
' of two database schemas, picked by OdbConnection.sTipoSistema. In the admDocumentos branch,
' column aliases give the same column names as the AdminPAQ branch, so later code can read either
' result the same way.
Imports System.Data.SqlClient
Partial Public Class FrmEmb01
    Inherits System.Windows.Forms.Form

    Private Sub FrmEmb01_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        ' cancelaFolio runs before the worker and the form are disposed, while the form's members
        ' are still usable.
        cancelaFolio()
        BackgroundWorker1.Dispose()
        ' Calls Dispose only when disposal is not already in progress, so teardown started by
        ' Dispose does not run it a second time.
        If Not Disposing Then Dispose()
    End Sub
    Private Sub FrmEmb01_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Passes False for all seven flags before any setup, so the form starts from one known
            ' state.
            ActivarDesactivar(False, False, False, False, False, False, False)
            IClsConfiguraControl.InicializaForm(Me, "Hoja de embarque")
            Me.BackColor = SystemColors.Control
            IClsLlenaControl.Mensaje(LblInfo, picMsg, "Espere un momento... proceso activo", 1)
            operacion = "nuevo"
            IClsLlenaControl.BloqueaControl(Me, True)
            ' The decimals setting comes from mgw10000 on AdminPAQ and from admParametros
            ' otherwise. The value is kept as a trimmed string in iDecimal.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                iDecimal = IClsDevuelveDts.DevuelveValor("Cdecimal01", "mgw10000", "", "S").Trim
            Else
                iDecimal = IClsDevuelveDts.DevuelveValor("CDECIMALESUNIDADES", "admParametros", "", "S").Trim
            End If
            ' RunWorkerAsync throws if the worker is already busy. Any exception in this block,
            ' including a failed lookup above, is only shown in a message box.
            BackgroundWorker1.RunWorkerAsync()

        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub
    Private Sub LlenarTablas()
        Try
            Dim iCfolio As String = IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=25 AND ctipodoc=101", "S").Trim
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                campo = "M8.cfolio,M10.CIDPRODU01,M10.CUNIDADES,M10.Cunidade03,M10.CFECHAEX01,M10.cidmovim01,M10.Cimporte02,'P' tipodoc,cseriedo01"
                tablas = "(Mgw10008 AS M8 INNER JOIN MGW10010 AS M10 ON M10.CIDDOCUM01=M8.CIDDOCUM01)"
                dtDocumento = IClsDevuelveDts.DevuelveDTS(campo, tablas, " WHERE M8.ciddocum02 = 2 AND M10.cafectae01=3 order by Cidmovim01", EnumTipoSql.sqlAdminPaq).Tables(0)
                dtProducto = IClsDevuelveDts.DevuelveDTS("M5.CidProdu01,M5.Ccodigop01,M5.Cnombrep01,M5.Ctextoex01,M5.cimporte01", "mgw10005 AS M5", "", EnumTipoSql.sqlAdminPaq).Tables(0)
                ' The text in the validar column is converted to Boolean. Text that is not a
                ' Boolean raises an exception, which the handler at the end of this method shows.
                Dim Validarbk As Boolean = IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S").Trim
                ' When validar is true, only tracking states 10 and 22 are accepted. Otherwise
                ' state 21 is accepted too. The admDocumentos branch below makes the same choice.
                If Validarbk = True Then
                    dtEmbarque = IClsDevuelveDts.DevuelveDTS("M8.cfolio,Crazonso01,M8.Ciddocum01,M8.Ctextoex01,M8.Cidclien01,'P' tipodocto,cseriedo01", "Mgw10008 as M8 INNER JOIN Seguimiento as S ON (M8.cfolio=S.cfolio and M8.cseriedo01=s.serie)", "WHERE M8.Ciddocum02 = 2 AND (S.Estado = 10 OR S.Estado =22) AND cunidade01>0 and s.observacio<>99 and s.tipodoc='P'", EnumTipoSql.sqlAdminPaq).Tables(0)
                Else
                    dtEmbarque = IClsDevuelveDts.DevuelveDTS("M8.cfolio,Crazonso01,M8.Ciddocum01,M8.Ctextoex01,M8.Cidclien01,'P' tipodocto,cseriedo01", "Mgw10008 as M8 INNER JOIN Seguimiento as S ON (M8.cfolio=S.cfolio and M8.cseriedo01=s.serie)", "WHERE M8.Ciddocum02 = 2 AND (S.Estado=10 OR S.Estado=22 OR S.Estado=21) AND cunidade01>0 and s.observacio<>99 and s.tipodoc='P'", EnumTipoSql.sqlAdminPaq).Tables(0)
                End If
            Else
                ' Each new-schema column is aliased to its AdminPAQ name, for example
                ' CUNIDADESPENDIENTES as Cunidade03, so dtDocumento has the same columns in both
                ' branches.
                campo = "M8.cfolio,M10.CIDPRODUCTO as CIDPRODU01,M10.CUNIDADES,M10.CUNIDADESPENDIENTES as Cunidade03,M10.CFECHAEXTRA as CFECHAEX01,M10.CIDMOVIMIENTO as cidmovim01,M10.CIMPORTEEXTRA2 as Cimporte02,'P' tipodoc,cseriedocumento as cseriedo01"
                tablas = "(admDocumentos AS M8 INNER JOIN admMovimientos AS M10 ON M10.CIDDOCUMENTO=M8.CIDDOCUMENTO left join mov_embarque as ME on ME.pedido = M8.CFOLIO)"
                ' The left join to mov_embarque with ME.pedido is null keeps only movements whose
                ' order folio has no row in mov_embarque.
                dtDocumento = IClsDevuelveDts.DevuelveDTS(campo, tablas, "WHERE M8.CIDDOCUMENTODE = 2 AND M10.CAFECTAEXISTENCIA=3 and ME.pedido is null order by CIDMOVIMIENTO", EnumTipoSql.sqlAdminConta).Tables(0)
                ' Keeps distinct products with padre='0' and status 1, excluding the '(Ninguno)'
                ' code. The like '%%' pattern matches every code, and rows are ordered by product
                ' id.
                dtProducto = IClsDevuelveDts.DevuelveDTS("DISTINCT CIDPRODUCTO as CidProdu01 ,CCODIGOPRODUCTO as Ccodigop01, upper(CNOMBREPRODUCTO) As Cnombrep01,CTEXTOEXTRA1 as Ctextoex01,CIMPORTEEXTRA1 as cimporte01", "estruc_producto INNER JOIN admProductos ON estruc_producto.idprodu01=admProductos.cidproducto", "WHERE padre='0' AND CSTATUSPRODUCTO = 1 AND CCODIGOPRODUCTO <> '(Ninguno)' AND  Upper(CCODIGOPRODUCTO) like Upper('%%') order by CIDPRODUCTO", EnumTipoSql.sqlAdminPaq).Tables(0)
                Dim Validarbk As Boolean = IClsDevuelveDts.DevuelveValor("validar", "tblconfiguraciontk", "where ident=44 and ctipodoc=102", "S").Trim
                If Validarbk = True Then
                    ' Joins each order to Seguimiento by folio and series, and through
                    ' mov_embarque to doc_embarque. Rows must have pending units above zero and
                    ' tipodoc 'P'.
                    dtEmbarque = IClsDevuelveDts.DevuelveDTS("M8.cfolio,CRAZONSOCIAL as Crazonso01,M8.CIDDOCUMENTO as Ciddocum01,M8.CTEXTOEXTRA1 as Ctextoex01,M8.CIDCLIENTEPROVEEDOR as Cidclien01,'P' tipodocto,cseriedocumento as cseriedo01, case when de.estatus = 0 or de.estatus is null then de.estatus end as Estatus", "admDocumentos M8 INNER JOIN Seguimiento S ON (M8.cfolio=S.cfolio and M8.cseriedocumento=S.serie) left join mov_embarque as ME on ME.pedido = M8.CFOLIO left join doc_embarque de on de.folio = ME.folio", "WHERE M8.CIDDOCUMENTODE = 2 AND (S.Estado = 10 OR S.Estado =22) AND CUNIDADESPENDIENTES>0 and s.tipodoc='P' and (Estatus = 0 or Estatus is null)", EnumTipoSql.sqlAdminConta).Tables(0)
                Else
                    dtEmbarque = IClsDevuelveDts.DevuelveDTS("M8.cfolio,CRAZONSOCIAL as Crazonso01,M8.CIDDOCUMENTO as Ciddocum01,M8.CTEXTOEXTRA1 as Ctextoex01,M8.CIDCLIENTEPROVEEDOR as Cidclien01,'P' tipodocto,cseriedocumento as cseriedo01, case when de.estatus = 0 or de.estatus is null then de.estatus end as Estatus", "admDocumentos M8 INNER JOIN Seguimiento S ON (M8.cfolio=S.cfolio and M8.cseriedocumento=S.serie) left join mov_embarque as ME on ME.pedido = M8.CFOLIO left join doc_embarque de on de.folio = ME.folio", "WHERE M8.CIDDOCUMENTODE = 2 AND (S.Estado = 10 OR S.Estado =22 OR S.Estado =21) AND CUNIDADESPENDIENTES>0 and s.tipodoc='P' and (Estatus = 0 or Estatus is null)", EnumTipoSql.sqlAdminConta).Tables(0)
                End If
            End If
            ' The address query uses MGW10011 or admDomicilios, with column aliases so dtDirecion
            ' keeps the same column names in both cases.
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                dtDirecion = IClsDevuelveDts.DevuelveDTS("Cidcatal01,Cnombrec01,Ccolonia,Ccodigop01,Ctelefono1,Cestado,cciudad,Cpais", "MGW10011", "WHERE CtipoCat01 =3 AND ctipodir01 = 1", EnumTipoSql.sqlAdminPaq).Tables(0)
            Else
                dtDirecion = IClsDevuelveDts.DevuelveDTS("CIDCATALOGO as Cidcatal01,CNOMBRECALLE as Cnombrec01,Ccolonia,CCODIGOPOSTAL as Ccodigop01,Ctelefono1,Cestado,cciudad,Cpais", "admDomicilios", "WHERE CTIPOCATALOGO=3 AND CTIPODIRECCION=1", EnumTipoSql.sqlAdminPaq).Tables(0)
            End If
        Catch Ex As Exception
            MessageBox.Show(Ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This handler has no Handles clause, so nothing in this code attaches it to the grid.
    ''' </summary>
    Private Sub dgvDocumento_CellContentClick(sender As Object, e As DataGridViewCellEventArgs)

    End Sub
End Class
