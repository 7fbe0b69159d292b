Imports System.Globalization
Imports System.Text
Imports Xunit
Imports COMERCIAL

' Documentos por el SDK: alta de una Entrada con sus movimientos por
' ClsFuncionesSDK.documentoAltonivel, como la llaman las formas de almacén, sobre la empresa demo
' del SQL Server suplente (stubs/sqlserver, start.sh) y el SDK suplente (stubs/hostsdk); y la
' revisión que hace CLSMovimiento del documento antes de editar un movimiento.
Public Class DocumentosSdkTests

    Private Shared ReadOnly dts As New CLSdevuelveDts

    Private Shared Function Fila(registro As DataRow) As String()
        Return registro.ItemArray.Select(Function(v) Convert.ToString(v, CultureInfo.InvariantCulture).Trim).ToArray
    End Function

    ' La Entrada de FrmAlm05 (bBanAuto=1: columnas ...Auto) con las columnas que documentoAltonivel
    ' lee en la ruta SQL; ponFolio=1 (como FrmAlm06) evita el aviso final y deja el folio en sFolio.
    <Fact>
    Public Sub AltaDeEntradaConDosMovimientosPorElSdk()
        AbreEmpresaDemo()
        EnCulturaMx(Sub()
            Dim ultimoFolio As Double = CDbl(dts.DevuelveValor("CNOFOLIO", "admConceptos", "WHERE CCODIGOCONCEPTO='1'"))
            Dim grd As New DataGridView With {.AllowUserToAddRows = False}
            For Each columna As String In {"CodigoAuto", "AlmacenAuto", "CantAuto", "Codigo", "idprodu01", "Codigo2Auto", "Orden", "columna16", "Columna13", "cObserv1Auto"}
                grd.Columns.Add(columna, columna)
            Next
            grd.Rows.Add("PT001", "1", 5, 0, 1, 1, "OP-1", "", "", "primera")
            grd.Rows.Add("MP002", "2", 2.5, 0, 3, 3, "OP-1", "", "", "segunda")

            Dim sdk As New ClsFuncionesSDK
            sdk.iniciaSDK()
            Dim resultado = sdk.documentoAltonivel(New Date(2026, 5, 14).ToString("MM/dd/yyyy"), "1", grd, "PRODUCCION", 1, "(Ninguno)", "", 1, 0, 0, "", 0, 0, 0, 1, "", 1, 1, 0)
            sdk.terminaSDK()

            Assert.Equal(0, CInt(resultado))
            Assert.Equal(ultimoFolio + 1, CDbl(OdbConnection.sFolio))
            Dim doc As DataRow = dts.DevuelveDTS("CIDDOCUMENTO, CIDDOCUMENTODE, CFECHA", "admDocumentos",
                                                 "WHERE CIDCONCEPTODOCUMENTO=1 AND CFOLIO=" & OdbConnection.sFolio).Tables(0).Rows(0)
            Assert.Equal(32, CInt(doc("CIDDOCUMENTODE")))
            Assert.Equal(New Date(2026, 5, 14), CDate(doc("CFECHA")).Date)
            Assert.Equal(sdk.slIdDocumento, CLng(doc("CIDDOCUMENTO")))
            Assert.Equal(CStr(ultimoFolio + 1), dts.DevuelveValor("CNOFOLIO", "admConceptos", "WHERE CCODIGOCONCEPTO='1'"))

            Dim movs As DataTable = dts.DevuelveDTS("P.CCODIGOPRODUCTO, A.CCODIGOALMACEN, M.CUNIDADES, M.CIDUNIDAD, M.CNUMEROMOVIMIENTO, M.CTEXTOEXTRA3, M.COBSERVAMOV",
                                                    "admMovimientos M INNER JOIN admProductos P ON M.CIDPRODUCTO=P.CIDPRODUCTO INNER JOIN admAlmacenes A ON M.CIDALMACEN=A.CIDALMACEN",
                                                    "WHERE M.CIDDOCUMENTO=" & sdk.slIdDocumento & " ORDER BY M.CNUMEROMOVIMIENTO").Tables(0)
            Assert.Equal(2, movs.Rows.Count)
            Assert.Equal({"PT001", "1", "5", "1", "100000", "ADMINISTRADOR", "primera"}, Fila(movs.Rows(0)))
            Assert.Equal({"MP002", "2", "2.5", "1", "200000", "ADMINISTRADOR", "segunda"}, Fila(movs.Rows(1)))
        End Sub)
    End Sub

    ' La salida de FrmAlm06 (concepto MP) que guardarTransaccion anota en transacciodocto/transacciomovi:
    ' una referencia y una observación con apóstrofo quedan tal cual en el documento y su movimiento.
    <Fact>
    Public Sub TransaccionGuardaReferenciaYObservacionConApostrofo()
        AbreEmpresaDemo()
        Dim ultimo As Integer = CInt(Sql("SELECT COALESCE(MAX(iddocto), 0) FROM transacciodocto")(0)(0))
        Dim grd As New DataGridView With {.AllowUserToAddRows = False}
        For Each columna As String In {"codigo", "cant", "almacen", "Column5", "Column18", "Column23", "ctipo", "cseries", "cobserv1"}
            grd.Columns.Add(columna, columna)
        Next
        grd.Rows.Add("MP001", 2.5, "1", "9470->OP", "PZA", "", "", "", "")
        Dim avisos As New List(Of String)
        Try
            Using CierraAvisos(avisos)
                Call New ClsFuncionesSDK().guardarTransaccion("14/05/2026", "3", grd, "Tubo 1/2' D'Angelo", 1, "(Ninguno)", "", 1, 0, 0, "", 0, 0, "Salida", "MP", 0, "Revisó O'Brien")
            End Using
            Assert.Empty(avisos)
            Dim tran = Sql("SELECT D.referencia, D.observdoc, M.referen, M.codprod FROM transacciodocto D INNER JOIN transacciomovi M ON M.iddocto=D.iddocto WHERE D.iddocto > @p0", ultimo)
            Assert.Equal({"Tubo 1/2' D'Angelo", "Revisó O'Brien", "Tubo 1/2' D'Angelo", "MP001"}, Fila(tran.Rows(0)))
        Finally
            Sql("DELETE FROM transacciomovi WHERE iddocto > @p0", ultimo)
            Sql("DELETE FROM transacciodocto WHERE iddocto > @p0", ultimo)
        End Try
    End Sub

    ' FRMPLN04 revisa isEditable y cambia las unidades con CLSMovimiento.Update sobre la llave del
    ' documento: un movimiento sin grabar no es editable, y si el SDK no encuentra el documento de la
    ' llave, Update regresa su error, getMessage da su texto y las unidades no cambian.
    <Fact>
    Public Sub UpdateConDocumentoInexistenteDaElErrorDelSdk()
        AbreEmpresaDemo()
        Dim sdk As New ClsFuncionesSDK
        sdk.iniciaSDK()
        Try
            Dim folio As Double
            Assert.Equal(0, SDK_ADMW.fSiguienteFolio("1", "", folio))   ' folio que aún no tiene documento
            Dim llave As New SDK_ADMW.tLlaveDocto With {
                .aCodConcepto = Encoding.UTF8.GetBytes(Funciones_Globales.f_RellenaConBlancos("1", 30)),
                .aSerie = Encoding.UTF8.GetBytes(Funciones_Globales.f_RellenaConBlancos("", 20)), .aFolio = folio}
            Dim mov As New CLSMovimiento("1", "PT001", 100, 1, "Referencia", 4, "")

            Assert.False(mov.isEditable)
            Assert.Equal("No se puede realizar esta acción con un movimiento que no existe aún", mov.getMessage)
            Assert.Equal(104, mov.Update(llave, "CUNIDADES", "9"))
            Assert.Equal("El documento no existe.", mov.getMessage)
            Assert.Equal(4, mov.lUnidades)
        Finally
            sdk.terminaSDK()
        End Try
    End Sub

    ' FRMPLN04 agrega con setNewDetail una partida nueva al pedido agrupado ya grabado; con veinte partidas
    ' su número de movimiento sigue al de las de addDetail (100, 200...) y la partida se graba. Al borrar el
    ' pedido agrupado (Delete) el documento sale del sistema anfitrión.
    <Fact>
    Public Sub PedidoAgrupadoConVeintePartidasAceptaOtraYSeBorra()
        AbreEmpresaDemo()
        Dim sdk As New ClsFuncionesSDK
        sdk.iniciaSDK()
        Try
            Dim pedido As New CLSDocumento("2", New Date(2026, 5, 14), "C001", 1, "", "", 1)
            For i As Integer = 1 To 20
                pedido.addDetail("PT001", "1", 12.5, 1.5, "")
            Next
            Assert.Equal(0, pedido.grabar())
            Dim idMovimiento As Integer = pedido.setNewDetail("MP002", "2", 7.25, 2.75, "")
            Assert.Equal("2100", dts.DevuelveValor("CNUMEROMOVIMIENTO", "admMovimientos", "WHERE CIDMOVIMIENTO=" & idMovimiento))
            Assert.Equal("21", dts.DevuelveValor("COUNT(*)", "admMovimientos", "WHERE CIDDOCUMENTO=" & pedido.idDocumento))
            pedido.Delete()
            Assert.Equal("NULL", dts.DevuelveValor("CIDDOCUMENTO", "admDocumentos", "WHERE CIDDOCUMENTO=" & pedido.idDocumento))
        Finally
            sdk.terminaSDK()
        End Try
    End Sub
End Class
