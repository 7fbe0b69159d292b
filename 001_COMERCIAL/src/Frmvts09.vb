' Lets the user split a product's quantity across the values of its first characteristic in the
' DgvValores grid, and hands the result back through shared state. Before the form loads, the
' caller sets OdbConnection.GCampo1 to the product code and may set banderaG, dCantReq, iidAlmacen
' and sIdMovimientosCaracteristica. Load then queries either the mgw tables or the adm tables,
' chosen by OdbConnection.sTipoSistema, and builds one column per characteristic value plus extra
' columns that depend on banderaG. Rows come from movement tables when OdbConnection.sTipo is
' "ALMACEN", otherwise from the shared OdbConnection.lstCaracteristicas list. Valid filters
' keystrokes, DgvValores_CellEndEdit checks finished edits, and ToolStripButton5 writes entries
' back to lstCaracteristicas and returns the total in FrmGen002_Busquedas.GCodigo.
Imports System.Text.RegularExpressions
#Disable Warning BC42353 ' El método de función 'DevuelveValor' se infiere que no tiene ningún valor de retorno. Compruebe que falta en el código palabras aliadas como "return" que pudieran hacer falta. Por ejemplo: "return True" del lenguaje C#.
#Disable Warning BC42353 ' El método de función 'DevuelveValor' se infiere que no tiene ningún valor de retorno. Compruebe que falta en el código palabras aliadas como "return" que pudieran hacer falta. Por ejemplo: "return True" del lenguaje C#.
#Disable Warning BC42016 ' Conversión entre 'Integer' y 'Boolean'.
Public Class Frmvts09

    ''' <summary>
    ''' Every database read goes through this helper. DevuelveValor takes a column expression, a
    ''' table or join, a WHERE clause and a type flag ("I" or "S"), and its result is used as one
    ''' scalar. DevuelveDTS returns a DataSet whose first table is read.
    ''' </summary>
    Private IClsDevuelveDts As New CLSdevuelveDts
    Private iClsFuncionesTK As New ClsFuncionesTK
    Private iClsManttoTablas As New ClsManttoTablas


    'variable para determinar la columna a la que se puede ingresar valores y los bloquea en los demas renglones
    Public columna As Integer
    Public maxA As Integer 'columna inicio
    Public maxB As Integer 'columna fin
    Public maxC As Integer 'renglon de sumatoria
    Public renglonGrid As Integer
    ' bandera para saber si se despliega movimientos de operaciones relacoionado 1- relaciona entre almacenes diferentes; 0 Movimiento sobre un solo almacen
    Public banderaG As Byte
    Private ColCantidad As New DataGridViewTextBoxColumn
    ''' <summary>
    ''' Valid builds this buffer from accepted keystrokes and measures its length and decimal places
    ''' against the limits. Load resets it to an empty string.
    ''' </summary>
    Public textGrid As String = Nothing 'variable para capturar caracter por caracter para agregar o borrar el string
    Const anchoCol As Integer = 50
    ''' <summary>
    ''' ponSelec reads this as a two-column matrix and walks Length / 2 rows, comparing column index
    ''' 0 of each row with a grid column index.
    ''' </summary>
    Private ColumHeader As Integer(,) 'matriz para almacenar la posicion del renglon, columna i el alto de las columnas del datagrid
    ''' <summary>
    ''' catalogoF3 takes the popup's screen position and height offset from this rectangle,
    ''' converted from grid coordinates.
    ''' </summary>
    Private r As New Rectangle 'varible tipo rectangle para calcular lla posicion del renglon y columna donde se hizo click
    ''' <summary>
    ''' For each characteristic slot, Load stores "c,n" at that slot's position. Slots 0 to 2 are
    ''' preset to "0,0" so that zero or missing slots still hold a pair.
    ''' </summary>
    Private iPosCar(659) As String
    ''' <summary>
    ''' This is the product code as it was when the form loaded. Aceptar uses it as the first field
    ''' of every string it adds to lstCaracteristicas, and as the prefix it removes when the totals
    ''' do not match.
    ''' </summary>
    Dim sCodProd As String = Nothing
    Public Property DRenglonGrid() As Integer
        Get
            Return renglonGrid
        End Get
        Set(value As Integer)
            renglonGrid = value
        End Set
    End Property
    ''' <summary>
    ''' The caller sets this before showing the form, because Load picks the column layout from
    ''' banderaG.
    ''' </summary>
    Public Property DBanderaG() As Byte
        Get
            Return banderaG
        End Get
        Set(value As Byte)
            banderaG = value
        End Set
    End Property
    ''' <summary>
    ''' This is the quantity required by the caller. When it is above zero, Aceptar refuses to close
    ''' unless the summed quantity equals it exactly.
    ''' </summary>
    Public dCantReq As Double
    Public Property BdCantReq() As Double
        Get
            Return dCantReq
        End Get
        Set(value As Double)
            dCantReq = value
        End Set
    End Property
    Public iidAlmacen As Integer
    ''' <summary>
    ''' The Double value is stored in an Integer field, so VB rounds on assignment (for example 2.5
    ''' becomes 2, because VB rounds to even). With banderaG 4, the stored id filters the stock
    ''' query by M1.CIDALMACEN.
    ''' </summary>
    Public Property BidAlmacen() As Double
        Get
            Return iidAlmacen
        End Get
        Set(value As Double)
            iidAlmacen = value
        End Set
    End Property
    Dim caracteristicas As New List(Of ClsCaracteristicas)
    Public sIdMovimientosCaracteristica As String
    ''' <summary>
    ''' This returns the list instance itself, not a copy, so callers can change its contents.
    ''' </summary>
    Public ReadOnly Property _caracteristicas As List(Of ClsCaracteristicas)
        Get
            Return caracteristicas
        End Get
    End Property

    ''' <summary>
    ''' Sets GCodigo to 0 before closing, so the calling form reads no quantity from a cancelled
    ''' distribution.
    ''' </summary>
    Private Sub ToolStripButton7_Click(sender As Object, e As EventArgs) Handles ToolStripButton7.Click
        FrmGen002_Busquedas.GCodigo = 0
        cerrar()
    End Sub

    Private Sub cerrar()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the grid in three stages: product and characteristic lookup, columns (depending on
    ''' banderaG), then rows (depending on sTipo). Any exception goes to a message box and leaves
    ''' the grid as far as it got.
    ''' </summary>
    Private Sub Frmvts09_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim iCodProd As Integer
        Dim sCar As String
        Dim iIdValor1 As Integer
        Try



            ' This is the numeric product id for the code in GCampo1, with single quotes doubled
            ' inside the literal. Only the banderaG 4 stock query uses it.
            iCodProd = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidprodu01", "cidproducto"),
                                                     IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"),
                                                     IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where ccodigop01='", "where ccodigoproducto='") & OdbConnection.GCampo1.Replace("'", "''") & "'", "I")
            sCodProd = OdbConnection.GCampo1
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' The SQL appends ",0" to the first parent id, so the split below always gives at
                ' least two items. For example, parent 12 gives "12,0", which splits into
                ' {"12","0"}. The trailing "0" is skipped by the nonzero test.
                sCar = IClsDevuelveDts.DevuelveValor("ALLTRIM (str(CIDPADRE01))+',0' caracteristicas", "mgw10005", "WHERE CCODIGOP01 ='" & OdbConnection.GCampo1.Replace("'", "''") & "'", "S").Trim
            Else
                sCar = IClsDevuelveDts.DevuelveValor("LTRIM (rtrim( str(CIDPADRECARACTERISTICA1)))+',0' caracteristicas", "admProductos", "WHERE CCODIGOPRODUCTO='" & OdbConnection.GCampo1.Replace("'", "''") & "'", "S").Trim
            End If

            Dim ListaTemp = sCar.Split(","c)
            iPosCar(0) = "0,0"
            iPosCar(1) = "0,0"
            iPosCar(2) = "0,0"

            Dim c As Integer

            DgvValores.Rows.Clear()
            DgvValores.Columns.Clear()


            c = 0
            Dim iNumCaracteristicas As Integer = 0
            Dim iContadorPosicion As Integer = 0

            ' Each nonzero parent id becomes one grid column named after the characteristic. Zero
            ' ids still advance iContadorPosicion, so every position in iPosCar matches its slot
            ' in ListaTemp.
            For Each linea As String In ListaTemp

                If CDbl(linea) <> 0 Then

                    Dim tblTemp As DataTable
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        tblTemp = IClsDevuelveDts.DevuelveDTS("CNEMOCAR01,CVALORCA01", "mgw10022", "where CIDPADRE01=" & linea, 0).Tables(0)
                    Else
                        tblTemp = IClsDevuelveDts.DevuelveDTS("CNEMOCARACTERISTICA,CVALORCARACTERISTICA", "admCaracteristicasValores", "where CIDPADRECARACTERISTICA=" & linea, 0).Tables(0)
                    End If

                    c = iNumCaracteristicas + 1
                    Dim seleccionaCelda As New DataGridViewTextBoxColumn
                    Dim colText As String
                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        colText = IClsDevuelveDts.DevuelveValor("CNOMBREC01", "mgw10021", "where CIDPADRE01=" & linea, "S").Trim
                    Else
                        colText = IClsDevuelveDts.DevuelveValor("CNOMBRECARACTERISTICA", "admCaracteristicas", "where CIDPADRECARACTERISTICA=" & linea, "S").Trim

                    End If

                    ' A characteristic with an empty name adds no column, but its slot is still
                    ' recorded in iPosCar.
                    If colText <> "" Then
                        seleccionaCelda.Name = colText
                        seleccionaCelda.Width = 130
                        seleccionaCelda.HeaderText = colText
                        DgvValores.Columns.Add(seleccionaCelda)
                    End If

                    iPosCar(iContadorPosicion) = CStr(c) & "," & CStr(iNumCaracteristicas)

                End If
                iContadorPosicion = iContadorPosicion + 1
            Next

            'grid de cantidades
            If banderaG = 1 Then

                Dim tblTemp As DataTable
                Dim seleccionaCelda As New DataGridViewTextBoxColumn
                seleccionaCelda.Name = "cCantidad"
                seleccionaCelda.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                seleccionaCelda.HeaderText = "Requerido"
                seleccionaCelda.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                DgvValores.Columns.Add(seleccionaCelda)

            End If

            ' With banderaG 3, Existencias and Sugerido replace the per-value columns. Any other
            ' banderaG value takes the Else branch.
            If banderaG = 3 Then
                Dim tblTemp As DataTable
                Dim tblExistencia As DataTable

                Dim seleccionaCelda As New DataGridViewTextBoxColumn

                Dim colText As String
                seleccionaCelda.Name = "cExistencia"

                seleccionaCelda.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                seleccionaCelda.HeaderText = "Existencias"
                seleccionaCelda.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DgvValores.Columns.Add(seleccionaCelda)

                Dim seleccionaCeldaS As New DataGridViewTextBoxColumn
                seleccionaCeldaS.Name = "cSugerido"

                seleccionaCeldaS.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
                seleccionaCeldaS.HeaderText = "Sugerido"
                seleccionaCeldaS.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight

                DgvValores.Columns.Add(seleccionaCeldaS)

            Else

                'grid para documentos de movimiento
                Dim tbtCarac As DataTable
                ' Adds one column per value of the first parent ListaTemp(0), named
                ' cCaracteristica1..n and headed with the value text. For example, values CH, M
                ' and G give three columns headed CH, M and G. lstCaracteristicas entries are
                ' later matched to these headers.
                tbtCarac = IClsDevuelveDts.DevuelveDTS(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CVALORCA01", "CVALORCARACTERISTICA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10022", "admCaracteristicasValores"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where CIDPADRE01=", "where CIDPADRECARACTERISTICA=") & ListaTemp(0), 0).Tables(0)

                For index = 0 To tbtCarac.Rows.Count - 1

                    Dim seleccionaCelda As New DataGridViewTextBoxColumn



                    seleccionaCelda.Name = "cCaracteristica" & index + 1
                    seleccionaCelda.HeaderText = tbtCarac(index)(0)

                    seleccionaCelda.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
                    DgvValores.Columns.Add(seleccionaCelda)

                Next

                'grid para documentos de movimiento
                Dim seleccionaCeldaT As New DataGridViewTextBoxColumn
                ' Total is always the last column. Load, CellEndEdit and Aceptar find it by index
                ' Columns.Count - 1.
                seleccionaCeldaT.Name = "cTotal"
                seleccionaCeldaT.HeaderText = "Total"
                seleccionaCeldaT.DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleRight
                DgvValores.Columns.Add(seleccionaCeldaT)

            End If
            textGrid = "" 'validacion para captura del grid

            ' "ALMACEN" fills rows from stored movements. Any other sTipo rebuilds row 0 from
            ' entries already kept in lstCaracteristicas.
            If OdbConnection.sTipo = "ALMACEN" Then

                ' One row is added up front, and each filled row adds another after it. The grid
                ' therefore always ends with one empty row, which Aceptar skips by stopping at
                ' RowCount - 2.
                DgvValores.Rows.Add()

                Dim dtd As DataTable
                Dim dtExis As New DataTable
                Dim sN As String = ""
                If OdbConnection.sTipoSistema = "AdminPAQ" Then
                    dtd = IClsDevuelveDts.DevuelveDTS("cunidades,mgw10004.cidvalor01,cidvalor02,cidvalor03", "mgw10010 INNER JOIN mgw10004 ON mgw10010.cidprodu01=mgw10004.cidprodu01 INNER JOIN mgw10022 ON mgw10004.cidvalor01=mgw10022.cidvalor01", "WHERE cidmovto01=" & OdbConnection.iIdMov).Tables(0)
                Else

                    ' A comma makes this an outgoing case. Its last character is dropped and the
                    ' rest is used as an IN list; for example "15,16," becomes "15,16".
                    If sIdMovimientosCaracteristica.Contains(",") Then
                        sIdMovimientosCaracteristica = sIdMovimientosCaracteristica.Substring(0, sIdMovimientosCaracteristica.Length - 1)
                        sN = "Salidas"
                        dtd = IClsDevuelveDts.DevuelveDTS("cunidades,admProductosDetalles.cidvalorCaracteristica1,cidvalorCaracteristica2,cidvalorCaracteristica3", "admMovimientos INNER JOIN admProductosDetalles ON admMovimientos.cidproducto=admProductosDetalles.cidproducto INNER JOIN admcaracteristicasValores ON admProductosDetalles.cidvalorcaracteristica1=admcaracteristicasValores.cidvalorcaracteristica", "WHERE cidmovtoowner in (" & sIdMovimientosCaracteristica & ")").Tables(0)

                    Else
                        sN = "Entradas"
                        ' As the queries below use it, field 0 is a document folio, 1 a concept
                        ' (checked for "OP"), 2 the folio used for "OP", 3 the product code and 4
                        ' a planning id.
                        Dim arrayEnc = sIdMovimientosCaracteristica.Split(","c)

                        If arrayEnc(1) = "OP" Then

                            dtd = IClsDevuelveDts.DevuelveDTS("CVALORCARACTERISTICA,EC.cantidad", "transacciodocto TD inner join transacciomovi TM on TD.iddocto=TM.iddocto inner join admProductos M5 on TM.idprod=M5.CIDPRODUCTO inner join tblEstrucCaracteristicas EC on TM.idmovi=EC.idcodpad inner join admCaracteristicasValores CV on EC.idcaract01=CV.CIDVALORCARACTERISTICA", "where folio=" & arrayEnc(2) & " and concep='" & arrayEnc(1) & "' and CCODIGOPRODUCTO='" & arrayEnc(3) & "'").Tables(0)
                        Else
                            dtd = IClsDevuelveDts.DevuelveDTS("CVALORCARACTERISTICA,EC.cantidad", "admDocumentos M8 inner join admMovimientos M10 on M8.CIDDOCUMENTO=M10.CIDDOCUMENTO inner join admProductos M5 on M10.CIDPRODUCTO=M5.CIDPRODUCTO inner join tblEstrucCaracteristicas EC on M10.CIDMOVIMIENTO=EC.idcodpad inner join admCaracteristicasValores CV on EC.idcaract01=CV.CIDVALORCARACTERISTICA", "where CFOLIO=" & arrayEnc(0) & " and M10.CIDDOCUMENTODE=2 and CCODIGOPRODUCTO='" & arrayEnc(3) & "'").Tables(0)
                        End If

                        ' Sums the units already recorded per characteristic value under the
                        ' planning id arrayEnc(4), counting only owner movements from document
                        ' type 32. The loop below subtracts these sums from the planned
                        ' quantities.
                        dtExis = IClsDevuelveDts.DevuelveDTS("CVALORCARACTERISTICA,sum(cunidades)", "admMovimientos INNER JOIN admProductosDetalles ON admMovimientos.cidproducto=admProductosDetalles.cidproducto INNER JOIN admcaracteristicasValores ON admProductosDetalles.cidvalorcaracteristica1=admcaracteristicasValores.cidvalorcaracteristica", "WHERE cidmovtoowner in (select CIDMOVIMIENTO from tblplaneamov PM inner join admMovimientos M10 on PM.idmovim=M10.CIDMOVIMIENTO WHERE idplanea=" & arrayEnc(4) & " and M10.CIDDOCUMENTODE=32) group by CVALORCARACTERISTICA").Tables(0)

                    End If
                End If
                ' For outgoing movements, this collects the type-32 movements whose extra text
                ' equals lblElimina.Text for the product in Label1.Text. Their ids are joined into
                ' an OR filter used to sum the units already assigned per value.
                If sN = "Salidas" Then
                    Dim dt As DataTable
                    Dim sWhereIdMovimiento As String

                    If OdbConnection.sTipoSistema = "AdminPAQ" Then
                        dt = IClsDevuelveDts.DevuelveDTS("cidmovim01", "mgw10010", "WHERE ciddocum02=32 AND ctextoex01='" & lblElimina.Text & "' and cidprodu01=(select cidprodu01 from mgw10005 WHERE ccodigop01='" & Label1.Text & "')").Tables(0)
                    Else
                        dt = IClsDevuelveDts.DevuelveDTS("cidmovimiento", "admMovimientos", "WHERE ciddocumentode=32 AND ctextoextra1='" & lblElimina.Text & "' and cidproducto=(select cidproducto from admproductos WHERE ccodigoproducto='" & Label1.Text & "')").Tables(0)
                    End If
                    sWhereIdMovimiento = Nothing
                    For index1 = 0 To dt.Rows.Count - 1
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sWhereIdMovimiento &= "cidmovto01=" & dt(index1)(0) & " OR "
                        Else
                            sWhereIdMovimiento &= "cidmovtoowner=" & dt(index1)(0) & " OR "
                        End If

                    Next

                    If sWhereIdMovimiento <> Nothing Then
                        ' Cuts the trailing "OR " from the OR filter. For example,
                        ' "cidmovtoowner=5 OR cidmovtoowner=7 OR " becomes "cidmovtoowner=5 OR
                        ' cidmovtoowner=7 ".
                        sWhereIdMovimiento = sWhereIdMovimiento.Substring(0, sWhereIdMovimiento.Length - 3)
                    End If

                    ' Each movement detail row becomes a grid row. Column 0 holds the value text
                    ' looked up by id, column 1 the moved units, and column 3 the units already
                    ' assigned under the OR filter.
                    For index1 = 0 To dtd.Rows.Count - 1
                        Dim sValorCarc As String
                        If OdbConnection.sTipoSistema = "AdminPAQ" Then
                            sValorCarc = IClsDevuelveDts.DevuelveValor("cnemocar01", "mgw10022", "WHERE cidvalor01=" & dtd(index1)(1), "S").Trim
                        Else
                            sValorCarc = IClsDevuelveDts.DevuelveValor("CVALORCARACTERISTICA", "admcaracteristicasValores", "WHERE cidvalorcaracteristica=" & dtd(index1)(2), "S").Trim
                        End If


                        Dim cExisten As String
                        If sWhereIdMovimiento <> Nothing Then
                            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                                cExisten = IClsDevuelveDts.DevuelveValor("sum(cunidades)", "mgw10010 INNER JOIN mgw10004 ON mgw10010.cidprodu01=mgw10004.cidprodu01 INNER JOIN mgw10022 ON mgw10004.cidvalor01=mgw10022.cidvalor01", "WHERE cnemocar01='" & sValorCarc & "' and (" & sWhereIdMovimiento & ")", "S")
                            Else
                                cExisten = IClsDevuelveDts.DevuelveValor("sum(cunidades)", "admMovimientos INNER JOIN admProductosDetalles ON admMovimientos.cidproducto=admProductosDetalles.cidproducto INNER JOIN admcaracteristicasValores ON admProductosDetalles.cidvalorcaracteristica1=admcaracteristicasValores.cidvalorcaracteristica", "WHERE CVALORCARACTERISTICA='" & sValorCarc & "' AND (" & sWhereIdMovimiento & ")", "S")
                            End If

                            ' An empty sum that comes back as the text NULL is shown as 0, which
                            ' keeps the later CDbl comparisons numeric.
                            If cExisten = "NULL" Then
                                cExisten = "0"
                            End If
                        Else
                            cExisten = "0"
                        End If

                        DgvValores(0, index1).Value = sValorCarc
                        DgvValores(1, index1).Value = dtd(index1)(0)
                        DgvValores(3, index1).Value = cExisten
                        DgvValores.Rows.Add()
                    Next

                Else
                    ' Hiding column 3 also turns off the stock check in CellEndEdit, which only
                    ' runs while Columns.Item(3).Visible is True.
                    DgvValores.Columns.Item(3).Visible = False
                    For index1 = 0 To dtd.Rows.Count - 1

                        DgvValores(0, index1).Value = dtd(index1)(0)
                        Dim existArticuloCaracteristica = 0.0
                        For i As Integer = 0 To dtExis.Rows.Count - 1
                            ' This is a linear search by value text; a value with no recorded
                            ' units keeps 0. For example, planned 10 with 4 recorded gives 6 in
                            ' column 1, formatted to iDecimalesUnidades decimals.
                            If dtExis(i)(0) = dtd(index1)(0) Then
                                existArticuloCaracteristica = dtExis(i)(1)
                                Exit For
                            End If
                        Next
                        DgvValores(1, index1).Value = FormatNumber(dtd(index1)(1) - existArticuloCaracteristica, OdbConnection.iDecimalesUnidades, False, False, True)
                        DgvValores.Rows.Add()
                    Next

                End If

            Else
                Dim item As Integer = 0

                Dim iContarItem As Byte = 0
                Dim iIdValor2 As Integer
                Dim iIdValor3 As Integer

                ' Entries in lstCaracteristicas are comma-separated, with the product code first,
                ' a value header second and the quantity last. Only entries whose code equals
                ' GCampo1 are loaded.
                For c1 = 0 To OdbConnection.lstCaracteristicas.Count - 1
                    Dim myArray() As String = OdbConnection.lstCaracteristicas.Item(c1).Split(","c)

                    If myArray(0) = OdbConnection.GCampo1 Then
                        ' A row is added here only when the matching entry is the first item in
                        ' the list.
                        If c1 = 0 Then DgvValores.Rows.Add()

                        For col = 1 To DgvValores.Columns.Count - 1
                            ' Finds the column whose header equals the entry's second field and
                            ' writes the entry's last field there. It then rewrites the last
                            ' column from the second-to-last column plus that quantity.
                            If DgvValores.Columns(col).HeaderText = myArray(1) Then
                                DgvValores(col, 0).Value = myArray(myArray.Length - 1)
                                DgvValores(DgvValores.Columns.Count - 1, 0).Value = FormatNumber(DgvValores(DgvValores.Columns.Count - 2, 0).Value + CDbl(myArray(myArray.Length - 1)), OdbConnection.iDecimalesUnidades, False, True, False)
                                Exit For
                            End If
                        Next
                        If banderaG = 4 Then
                            ' The array length decides how many value names are turned into ids: 5
                            ' resolves three, 4 resolves two and 3 resolves one. Any other length
                            ' leaves the ids from the previous entry.
                            Select Case myArray.Length
                                Case 5
                                    iIdValor1 = IClsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "where CVALORCARACTERISTICA='" & myArray(2) & "'", "I")
                                    iIdValor2 = IClsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "where CVALORCARACTERISTICA='" & myArray(3) & "'", "I")
                                    iIdValor3 = IClsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "where CVALORCARACTERISTICA='" & myArray(4) & "'", "I")
                                Case 4
                                    iIdValor1 = IClsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "where CVALORCARACTERISTICA='" & myArray(2) & "'", "I")
                                    iIdValor2 = IClsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "where CVALORCARACTERISTICA='" & myArray(3) & "'", "I")
                                    iIdValor3 = 0
                                Case 3
                                    iIdValor1 = IClsDevuelveDts.DevuelveValor("CIDVALORCARACTERISTICA", "admCaracteristicasValores", "where CVALORCARACTERISTICA='" & myArray(2) & "'", "I")
                                    iIdValor2 = 0
                                    iIdValor3 = 0
                                Case Else

                            End Select
                            Dim cExisteAlma As DataGridViewCell = DgvValores(DgvValores.Columns.Count - 1, item)
                            ' This is net stock for the child product with the first value, inside
                            ' warehouse iidAlmacen. Movements with cAfectaExistencia 1 add units,
                            ' those with 2 subtract them, and all others count as 0.
                            Dim str As String = IClsDevuelveDts.DevuelveValor("sum( case when M2.cAfectaExistencia=1 then M2.cUnidades when M2.cAfectaExistencia=2 then 0-M2.cUnidades else 0 end )", "admMovimientos M1 inner join admMovimientos M2 on M1.CIDMOVIMIENTO=M2.CIDMOVTOOWNER", "where M2.cIdProducto=(select CIDPRODUCTO from admProductosDetalles where CIDPRODUCTOPADRE=" & iCodProd & " and CIDVALORCARACTERISTICA1=" & iIdValor1 & ")  and M1.CIDALMACEN=" & iidAlmacen & " and M1.CIDPRODUCTO=" & iCodProd, "I")
                            cExisteAlma.Value = FormatNumber(str, OdbConnection.iDecimalesUnidades, True, True, False)
                        End If


                        ' item counts the matched entries and selects the row that receives the
                        ' stock figure.
                        item = item + 1

                    End If

                Next
                Dim a As Byte = 0

                DgvValores.Rows.Add()
                ' Any nonzero banderaG labels row 0 as the product row and locks column 0, so only
                ' the quantity columns can be edited.
                If banderaG <> 0 Then

                    DgvValores(0, 0).Value = "Producto"
                    DgvValores.Columns(0).ReadOnly = True
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub dgvprocesos_CellClick(sender As Object, e As DataGridViewCellEventArgs)


    End Sub

    Private Sub DgvValores_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvValores.CellContentClick
        Dim iBan As Boolean
        If e.RowIndex > 0 Then
        End If
    End Sub

    ''' <summary>
    ''' With banderaG 1, pressing Enter in column Count - 3 reformats the value in column Count - 2
    ''' of the same row to iDecimalesUnidades decimals.
    ''' </summary>
    Private Sub DgvValores_KeyDown(sender As Object, e As KeyEventArgs) Handles DgvValores.KeyDown

        If banderaG = 1 Then
            If e.KeyCode = Keys.Enter Then


                If DgvValores.CurrentCell.ColumnIndex = DgvValores.Columns.Count - 3 Then
                    DgvValores(DgvValores.Columns.Count - 2, DgvValores.CurrentRow.Index).Value = FormatNumber(DgvValores(DgvValores.Columns.Count - 2, DgvValores.CurrentRow.Index).Value, OdbConnection.iDecimalesUnidades, False, True, True)

                End If
            Else
                If DgvValores.CurrentRow.Index = DgvValores.RowCount - 2 Then

                End If

            End If

        End If
    End Sub


    ''' <summary>
    ''' VB evaluates "columna &gt; X = False" as "(columna &gt; X) = False", which means columna
    ''' &lt;= X. The loop therefore picks the first header row whose end is at or past the column.
    ''' For example, with ends {10,20} and columna 15, the result is inicio 11 and fin 20; the first
    ''' range starts at 7.
    ''' </summary>
    Private Sub ponSelec(ByRef columna As Integer, ByRef renglon As Integer)


        Try
            Dim inicio As Integer
            Dim fin As Integer
            Dim renStar As String = Nothing
            Dim renEnd As String = Nothing
            Dim enca As Integer = 0
            Dim iConta As Integer = 0

            If ColumHeader IsNot Nothing Then

                For c1 As Integer = 0 To ColumHeader.Length / 2 - 1

                    If columna > ColumHeader(c1, 0) = False Then
                        If c1 = 0 Then
                            inicio = 7
                        Else


                            inicio = ColumHeader(c1 - 1, 0) + 1
                        End If
                        fin = ColumHeader(c1, 0)
                        enca = c1


                        Exit For
                    End If

                Next


            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    Private Sub insertaColumna()

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub


    ''' <summary>
    ''' The current row is removed only after the user confirms with Yes.
    ''' </summary>
    Private Sub eliminarRegistro()
        Try


            If MsgBox("Desea eliminar el registro seleccionado", vbYesNo) = vbYes Then
                DgvValores.Rows.RemoveAt(DgvValores.CurrentRow.Index)
            End If




        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' A row is added only when the current cell is not empty. The function has no Return, so it
    ''' always gives 0.
    ''' </summary>
    Function agregarRenglon() As Byte
        Try

            If DgvValores(DgvValores.CurrentCell.ColumnIndex, DgvValores.CurrentRow.Index).Value <> "" Then
                DgvValores.Rows.Add()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Function


    Private Sub desactivaCelda(ByRef inicio As Integer, ByRef fin As Integer)


    End Sub

    Private Sub dgvprocesos_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs)

    End Sub

    Private Sub sumaCantidad()


    End Sub

    Private Sub ToolStripButton6_Click(sender As Object, e As EventArgs)

    End Sub


    ''' <summary>
    ''' With banderaG 1, edits to column Count - 2 are checked against the configuration and the
    ''' existence parameter, and other columns are only formatted. With any other banderaG, row 0's
    ''' last column is recomputed as the sum of columns 1 to Count - 2.
    ''' </summary>
    Private Sub DgvValores_CellEndEdit(sender As Object, e As DataGridViewCellEventArgs) Handles DgvValores.CellEndEdit

        If banderaG = 1 Then

            If e.ColumnIndex = DgvValores.Columns.Count - 2 Then
                ' The setting with ident 47 and ctipodoc 102 is compared with True, so any nonzero
                ' value forces the edited quantity to equal column Count - 3. A different value is
                ' replaced by a copy of that column.
                If IClsDevuelveDts.DevuelveValor("valor", "tblconfiguraciontk", "WHERE ident=47 and ctipodoc=102", "I") = True Then
                    If DgvValores(DgvValores.Columns.Count - 3, e.RowIndex).Value <> DgvValores(e.ColumnIndex, e.RowIndex).Value Then

                        MsgBox("La cantidad sugerida debe ser igual a la cantidad requerida")
                        DgvValores(e.ColumnIndex, e.RowIndex).Value = FormatNumber(DgvValores(DgvValores.Columns.Count - 3, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, False, False, False)
                    Else

                        ' When existence is mandatory and column 3 is shown, a quantity larger
                        ' than column Count - 4 is rejected and set to zero. Otherwise the value
                        ' is formatted with 6 decimals.
                        If IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CBANOBLI01", "CBANOBLIGATORIOEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10000", "admParametros"), "", "I") = True Then

                            If DgvValores.Columns.Item(3).Visible = True Then

                                If DgvValores(DgvValores.Columns.Count - 4, e.RowIndex).Value < DgvValores(e.ColumnIndex, e.RowIndex).Value Then
                                    MsgBox("No hay suficientes existencias para realizar esta operación", 0)

                                    DgvValores(e.ColumnIndex, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, False, True, True)
                                Else
                                    DgvValores(e.ColumnIndex, e.RowIndex).Value = FormatNumber(DgvValores(e.ColumnIndex, e.RowIndex).Value, 6, True, True, True)
                                End If

                            End If
                        End If
                    End If
                Else

                    If IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "CBANOBLI01", "CBANOBLIGATORIOEXISTENCIA"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10000", "admParametros"), "", "I") = True Then

                        If DgvValores.Columns.Item(3).Visible = True Then

                            ' This path compares against column Count - 5 rather than Count - 4,
                            ' converting both sides with CDbl before comparing.
                            If CDbl(DgvValores(DgvValores.Columns.Count - 5, e.RowIndex).Value) < CDbl(DgvValores(e.ColumnIndex, e.RowIndex).Value) Then
                                MsgBox("No hay suficientes existencias para realizar esta operación")

                                DgvValores(e.ColumnIndex, e.RowIndex).Value = FormatNumber(0, OdbConnection.iDecimalesUnidades, True, False, False)

                            Else
                                DgvValores(e.ColumnIndex, e.RowIndex).Value = FormatNumber(DgvValores(e.ColumnIndex, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, False, True, False)
                            End If
                        End If
                    End If
                End If
            Else
                DgvValores(e.ColumnIndex, e.RowIndex).Value = FormatNumber(DgvValores(e.ColumnIndex, e.RowIndex).Value, OdbConnection.iDecimalesUnidades, True, False, False)

            End If


        Else
            ' The last column is rewritten on every pass, so after the loop it holds the full sum.
            ' For example, 2, 3 and 5 in columns 1 to 3 give 10 in the last column, shown with
            ' iDecimalesUnidades decimals.
            Dim existPadre As Double = 0
            For X As Integer = 1 To DgvValores.Columns.Count - 2
                If DgvValores(X, 0).Value <> "" Then
                    existPadre = existPadre + CDbl(DgvValores(X, 0).Value)
                End If

                DgvValores(DgvValores.Columns.Count - 1, 0).Value = FormatNumber(existPadre, OdbConnection.iDecimalesUnidades, False, True, True)
            Next

        End If
    End Sub

    ''' <summary>
    ''' The grid reuses its editing control, so Valid is removed before it is added. This keeps
    ''' exactly one Valid subscription however many edits start.
    ''' </summary>
    Private Sub DgvValores_EditingControlShowing(sender As Object, e As DataGridViewEditingControlShowingEventArgs) Handles DgvValores.EditingControlShowing
        RemoveHandler e.Control.KeyPress, AddressOf Valid
        AddHandler e.Control.KeyPress, AddressOf Valid
    End Sub

    Private Sub DgvValores_Scroll(sender As Object, e As ScrollEventArgs) Handles DgvValores.Scroll

        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Accept button. Rows with an empty column 0, and the trailing empty row, are skipped. Each
    ''' other non-empty cell is turned into a lstCaracteristicas entry, and quantities are summed
    ''' into dCant. The form closes only when dCantReq is 0 or matches that sum.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click

        Try

            Dim dCant As Double = 0
            For r As Integer = 0 To DgvValores.RowCount - 2
                Dim sunionCr As String = Nothing
                If DgvValores(0, r).Value <> "" Then

                    For c = 0 To DgvValores.ColumnCount - 1
                        Dim val As String = DgvValores(c, r).Value

                        If val <> "" Then
                            If banderaG = 4 Then

                                ' With banderaG 4, columns Count - 3 and Count - 8 are skipped.
                                ' The first other non-empty cell produces "code,value,last-column"
                                ' (or "...,0" when the last column is empty or Count - 2 is 0),
                                ' and the row loop ends there.
                                If c = DgvValores.Columns.Count - 3 Or c = DgvValores.Columns.Count - 8 Then
                                    sunionCr &= ""
                                Else

                                    If DgvValores(DgvValores.Columns.Count - 1, r).Value <> "" And DgvValores(DgvValores.Columns.Count - 2, r).Value <> 0 And DgvValores(DgvValores.Columns.Count - 1, r).Value <> Nothing Then

                                        sunionCr &= DgvValores(c, r).Value & ","

                                        sunionCr = sCodProd & "," & sunionCr & DgvValores(DgvValores.Columns.Count - 1, r).Value
                                        dCant = dCant + CDbl(DgvValores(DgvValores.Columns.Count - 4, r).Value)
                                        Exit For
                                    Else
                                        sunionCr &= DgvValores(c, r).Value & ","

                                        sunionCr = sCodProd & "," & sunionCr & "0"
                                        Exit For
                                    End If

                                End If

                            Else

                                If DgvValores(c, r).Value <> "" Then
                                    If c > 0 Then

                                        If c < DgvValores.Columns.Count - 1 Then

                                            sunionCr = sunionCr & DgvValores.Columns(c).HeaderText & ","
                                            ' Produces "code,header,value"; for example, product
                                            ' A100, header M and value 3 give "A100,M,3" once the
                                            ' trailing comma is cut.
                                            sunionCr = sCodProd & "," & sunionCr & DgvValores(c, r).Value & ","
                                            sunionCr = sunionCr.Substring(0, sunionCr.Length - 1)
                                            If buscaCaracteristica(sunionCr) = False Then
                                                If lblElimina.Visible = False Then
                                                    Dim idCarr As String = sunionCr.Substring(0, sunionCr.LastIndexOf(","))
                                                    ' While lblElimina is hidden, earlier entries with
                                                    ' the same text before their last comma are removed
                                                    ' first. For example, "A100,M,5" is replaced by
                                                    ' "A100,M,3". When lblElimina is visible, the new
                                                    ' entry is added next to the old ones.
                                                    OdbConnection.lstCaracteristicas.RemoveAll(Function(lst) lst.Substring(0, lst.LastIndexOf(",")) = sunionCr.Substring(0, sunionCr.LastIndexOf(",")))
                                                End If
                                                OdbConnection.lstCaracteristicas.Add(sunionCr)

                                            End If
                                        End If

                                    End If

                                End If
                                ' Cleared after every cell, so each grid cell yields its own entry
                                ' instead of being joined with the next one.
                                sunionCr = ""


                            End If


                            ' Column Count - 3 supplies the quantity that is compared with
                            ' dCantReq. With banderaG 1, that sum is replaced below by column
                            ' Count - 2 of row 0.
                            If c = DgvValores.Columns.Count - 3 Then
                                dCant = dCant + CDbl(DgvValores(c, r).Value)
                            End If

                        End If


                    Next
                    If banderaG = 2 Then
                        If sunionCr <> "" Then

                            If buscaCaracteristica(sunionCr) = False Then

                                If lblElimina.Visible = False Then

                                    Dim idCarr As String = sunionCr.Substring(0, sunionCr.LastIndexOf(","))

                                    OdbConnection.lstCaracteristicas.RemoveAll(Function(lst) lst.Substring(0, lst.LastIndexOf(",")) = sunionCr.Substring(0, sunionCr.LastIndexOf(",")))
                                End If

                                Dim arrayCar() As String = sunionCr.Split(","c)

                                If arrayCar(2) <> "0" Then OdbConnection.lstCaracteristicas.Add(sunionCr)


                            End If

                        End If
                    End If
                    sunionCr = ""

                End If

            Next

            If banderaG = 1 Then
                dCant = CDbl(DgvValores(DgvValores.Columns.Count - 2, 0).Value)
            End If

            ' For example, required 10 with a summed 8 shows the message, removes every entry that
            ' starts with "A100," and returns while the form stays open.
            If dCantReq > 0 Then

                If dCantReq <> dCant Then
                    MsgBox("La suma total en la cantidad de características es diferente a lo requerido en la lista de materiales", vbOKOnly)
                    OdbConnection.lstCaracteristicas.RemoveAll(Function(lstProd) lstProd.StartsWith(sCodProd & ","))
                    Return


                End If
            End If


            ' GCodigo receives the accepted total, and the calling form reads it after this form
            ' closes.
            DgvValores.Rows.Clear()
            FrmGen002_Busquedas.GCodigo = dCant
            cerrar()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' This is an exact, case-sensitive string match over the whole shared list. It returns True on
    ''' the first equal entry and False for an empty list.
    ''' </summary>
    Function buscaCaracteristica(sValorCarc As String) As Boolean
        Dim bSalir As Boolean = False
        For c = 0 To OdbConnection.lstCaracteristicas.Count - 1
            If OdbConnection.lstCaracteristicas(c) = sValorCarc Then
                bSalir = True
                Exit For
            End If

        Next

        Return bSalir
    End Function

    Private Sub CmbAlmacen_SelectedValueChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub DgvValores_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles DgvValores.CellClick
        Try

            If e.ColumnIndex > DgvValores.Columns.Count - 2 = False Then

            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnGrid_Click(sender As Object, e As EventArgs) Handles btnGrid.Click

        ' Looks up the parent id of the characteristic named by the current column's header and
        ' passes it on as text.
        Dim sValorCarc As String = IClsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "cidpadre01", "CIDPADRECARACTERISTICA"),
                                                                          IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10021", "admCaracteristicas"),
                                                                          IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cnombrec01='", "where CNOMBRECARACTERISTICA='") & DgvValores.Columns.Item(DgvValores.CurrentCell.ColumnIndex).HeaderText & "'", "S")


        desplegarVentana(sValorCarc)

    End Sub

    Private Sub ponerboton()

    End Sub


    Private Sub DgvValores_KeyUp(sender As Object, e As KeyEventArgs) Handles DgvValores.KeyUp


    End Sub


    Sub desplegarVentana(ByRef valorCarac As String)

    End Sub
    ''' <summary>
    ''' Places a dialog next to rectangle r in screen coordinates and shows it modally. For
    ''' FrmGen002_Busquedas it first stores the search fields and table in OdbConnection, and the
    ''' dialog opens just below r or 440 pixels lower depending on how far down r is. Whatever form
    ''' is shown, the result comes from FrmGen002_Busquedas.GDescripcion after it closes.
    ''' </summary>
    Public Function catalogoF3(ByRef cmp1 As String, ByRef cmp2 As String, ByRef cmp3 As String, ByRef tbl As String, ByRef cond As String, ByRef f As Form) As String
        Dim buscarPosX As New Point

        buscarPosX.X = r.X
        buscarPosX.Y = r.Y

        buscarPosX = DgvValores.PointToScreen(buscarPosX)


        Dim valorRegresado As String = ""

        f.StartPosition = FormStartPosition.Manual
        If f.Name = "FrmGen002_Busquedas" Then

            OdbConnection.GCampo1 = cmp1
            OdbConnection.GCampo2 = cmp2
            OdbConnection.GCampo3 = cmp3
            OdbConnection.Gtabla = tbl
            OdbConnection.GCondicion = cond
            f.Left = buscarPosX.X

            If buscarPosX.Y > DgvValores.Height + 120 Then
                f.Top = buscarPosX.Y + r.Height - 32
            Else
                f.Top = buscarPosX.Y + 440
            End If


        Else
            f.Left = buscarPosX.X + 78

            f.Top = buscarPosX.Y + 29

        End If

        f.ShowDialog()

        btnGrid.Visible = False
        valorRegresado = FrmGen002_Busquedas.GDescripcion
        Return valorRegresado
    End Function


    ''' <summary>
    ''' Filters each key typed into a grid cell. Digits and '.' are appended to textGrid while it
    ''' stays within the length and decimal limits, and '-' passes through but drops the last
    ''' buffered character. Any other key character is suppressed by setting e.Handled.
    ''' </summary>
    Private Sub Valid(sender As Object, e As KeyPressEventArgs)
        Try

            Dim cara As Char = e.KeyChar
            Dim i As Integer = 0
            Dim car As Char
            Dim iCarctCol As Integer = 30
            Dim iDecimales As Integer = OdbConnection.iDecimalesUnidades
            If Char.IsDigit(cara) Or cara = "-"c Or cara = "." Then
                If cara <> "-"c Then
                    If textGrid.Contains(".") Then
                        Dim s As Array = textGrid.Split("."c)
                        Dim iLongitudDecimales As Integer = s(1).ToString.Length
                        ' The limits are set by iDecimales. With iDecimales 2, "12.3" accepts
                        ' another digit because it has one decimal, while "12.34" rejects it. The
                        ' total length may not exceed 30 + iDecimales - 1.
                        If s(1).ToString.Length < iDecimales And textGrid.Length > iCarctCol + iDecimales - 1 = False Then
                            textGrid &= cara
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If

                    Else
                        ' With no decimal point, the buffer may grow to 30 + iDecimales - 2
                        ' characters before a digit is accepted; with 2 decimals, digits are
                        ' accepted while it holds at most 30 characters.
                        If textGrid.Length > iCarctCol + iDecimales - 2 = False Then
                            textGrid &= cara
                            e.Handled = False
                        Else
                            e.Handled = True
                        End If
                    End If
                Else
                    If textGrid.Length > 0 Then
                        textGrid = textGrid.Substring(0, textGrid.Length - 1)
                    End If

                End If

            Else
                e.Handled = True
            End If


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' When the window handle is destroyed outside a Dispose call, the base form is disposed here.
    ''' </summary>
    Private Sub Frmvts09_HandleDestroyed(sender As Object, e As EventArgs) Handles Me.HandleDestroyed
        If Not Disposing Then MyBase.Dispose()
    End Sub

End Class
