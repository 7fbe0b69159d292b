''' <summary>
''' Typed DataSet of the reports (its DtsReportes.xsd is not in the sources). The RDLC layouts read
''' "DtsReportes_dttReportes" and "DtsReportes_dttImagen"; FrmGen28 and FrmGen29 bind their grids to
''' the table "Data". Only the members the forms use are here. As a designer's typed tables, dttReportes
''' and dttImagen are enumerations of their rows (TypedTableBase), which FrmReportes02 takes as IEnumerable.
''' </summary>
<Global.System.ComponentModel.DesignerCategory("code"), Global.System.ComponentModel.ToolboxItem(True)>
Partial Public Class DtsReportes
    Inherits Global.System.Data.DataSet

    ''' <summary>
    ''' Each table is built once in the constructor, and the three properties below return these
    ''' same instances. They are also the ones held in Tables, so rows added through a property are
    ''' seen by code that reads Tables by index or name.
    ''' </summary>
    Private tabladttReportes As dttReportesDataTable
    Private tabladttImagen As dttImagenDataTable
    Private tablaData As DataDataTable

    Public Sub New()
        MyBase.New()
        Me.DataSetName = "DtsReportes"
        ' Tables(0) is dttReportes: FrmAmp01 passes oDts.Tables(0) as its report source.
        tabladttReportes = New dttReportesDataTable()
        tabladttImagen = New dttImagenDataTable()
        tablaData = New DataDataTable()
        ' The order of Add fixes the indexes after Tables(0): dttImagen becomes Tables(1) and Data
        ' becomes Tables(2), so reordering these calls changes what index lookups return. Each
        ' table name differs, because Tables.Add rejects a duplicate name.
        Me.Tables.Add(tabladttReportes)
        Me.Tables.Add(tabladttImagen)
        Me.Tables.Add(tablaData)
    End Sub

    Public ReadOnly Property dttReportes() As dttReportesDataTable
        Get
            Return tabladttReportes
        End Get
    End Property

    Public ReadOnly Property dttImagen() As dttImagenDataTable
        Get
            Return tabladttImagen
        End Get
    End Property

    Public ReadOnly Property Data() As DataDataTable
        Get
            Return tablaData
        End Get
    End Property

    ''' <summary>
    ''' Col1 to Col30 are text (the forms put text and numbers in them); Imagen holds a picture as
    ''' bytes (ImageToByte).
    ''' </summary>
    Public Class dttReportesDataTable
        Inherits Global.System.Data.TypedTableBase(Of dttReportesRow)

        ''' <summary>
        ''' Columns are added by name in order, so Col1 to Col30 take ordinals 0 to 29 and Imagen
        ''' takes ordinal 30, which makes ItemArray position 30 the picture. No column forbids
        ''' nulls, so any column left unset holds DBNull.
        ''' </summary>
        Public Sub New()
            Me.TableName = "dttReportes"
            For i As Integer = 1 To 30
                Me.Columns.Add("Col" & i, GetType(String))
            Next
            Me.Columns.Add("Imagen", GetType(Byte()))
        End Sub

        ''' <summary>
        ''' NewRow builds the row through NewRowFromBuilder below, which is why the cast to
        ''' dttReportesRow holds. The row stays detached, with no effect on the table, until
        ''' AdddttReportesRow is called.
        ''' </summary>
        Public Function NewdttReportesRow() As dttReportesRow
            Return CType(Me.NewRow(), dttReportesRow)
        End Function

        ''' <summary>
        ''' Rows.Add throws if the row already belongs to this or another table, so each new row is
        ''' added exactly once.
        ''' </summary>
        Public Sub AdddttReportesRow(ByVal row As dttReportesRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' DataTable calls this for every row it creates, including rows from NewRow, so every row
        ''' of this table is a dttReportesRow and its typed properties can be used.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dttReportesRow(builder)
        End Function

        ''' <summary>
        ''' DataTable uses this type when it builds typed row arrays, so it must name the same class
        ''' that NewRowFromBuilder creates.
        ''' </summary>
        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dttReportesRow)
        End Function
    End Class

    Public Class dttReportesRow
        Inherits Global.System.Data.DataRow

        ''' <summary>
        ''' Friend keeps construction with the table, which passes the builder through
        ''' NewRowFromBuilder.
        ''' </summary>
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        ''' <summary>
        ''' A column never set reads as Nothing.
        ''' </summary>
        Private Function Texto(ByVal columna As String) As String
            ' IsNull is checked first because CStr cannot convert DBNull, so a null column gives
            ' Nothing rather than an exception.
            If Me.IsNull(columna) Then Return Nothing
            ' The column's type is String, so CStr only unboxes the stored value; a form that
            ' wrote a number as "12,50" gets "12,50" back unchanged.
            Return CStr(Me(columna))
        End Function

        ''' <summary>
        ''' Col1 to Col30 all follow one pattern: read through Texto and write straight to the
        ''' column of the same name. The name is a literal, so a typo fails only at run time, with
        ''' an unknown-column error.
        ''' </summary>
        Public Property Col1() As String
            Get
                Return Texto("Col1")
            End Get
            Set(ByVal value As String)
                Me("Col1") = value
            End Set
        End Property
        Public Property Col2() As String
            Get
                Return Texto("Col2")
            End Get
            Set(ByVal value As String)
                Me("Col2") = value
            End Set
        End Property
        Public Property Col3() As String
            Get
                Return Texto("Col3")
            End Get
            Set(ByVal value As String)
                Me("Col3") = value
            End Set
        End Property
        Public Property Col4() As String
            Get
                Return Texto("Col4")
            End Get
            Set(ByVal value As String)
                Me("Col4") = value
            End Set
        End Property
        Public Property Col5() As String
            Get
                Return Texto("Col5")
            End Get
            Set(ByVal value As String)
                Me("Col5") = value
            End Set
        End Property
        Public Property Col6() As String
            Get
                Return Texto("Col6")
            End Get
            Set(ByVal value As String)
                Me("Col6") = value
            End Set
        End Property
        Public Property Col7() As String
            Get
                Return Texto("Col7")
            End Get
            Set(ByVal value As String)
                Me("Col7") = value
            End Set
        End Property
        Public Property Col8() As String
            Get
                Return Texto("Col8")
            End Get
            Set(ByVal value As String)
                Me("Col8") = value
            End Set
        End Property
        Public Property Col9() As String
            Get
                Return Texto("Col9")
            End Get
            Set(ByVal value As String)
                Me("Col9") = value
            End Set
        End Property
        Public Property Col10() As String
            Get
                Return Texto("Col10")
            End Get
            Set(ByVal value As String)
                Me("Col10") = value
            End Set
        End Property
        Public Property Col11() As String
            Get
                Return Texto("Col11")
            End Get
            Set(ByVal value As String)
                Me("Col11") = value
            End Set
        End Property
        Public Property Col12() As String
            Get
                Return Texto("Col12")
            End Get
            Set(ByVal value As String)
                Me("Col12") = value
            End Set
        End Property
        Public Property Col13() As String
            Get
                Return Texto("Col13")
            End Get
            Set(ByVal value As String)
                Me("Col13") = value
            End Set
        End Property
        Public Property Col14() As String
            Get
                Return Texto("Col14")
            End Get
            Set(ByVal value As String)
                Me("Col14") = value
            End Set
        End Property
        Public Property Col15() As String
            Get
                Return Texto("Col15")
            End Get
            Set(ByVal value As String)
                Me("Col15") = value
            End Set
        End Property
        Public Property Col16() As String
            Get
                Return Texto("Col16")
            End Get
            Set(ByVal value As String)
                Me("Col16") = value
            End Set
        End Property
        Public Property Col17() As String
            Get
                Return Texto("Col17")
            End Get
            Set(ByVal value As String)
                Me("Col17") = value
            End Set
        End Property
        Public Property Col18() As String
            Get
                Return Texto("Col18")
            End Get
            Set(ByVal value As String)
                Me("Col18") = value
            End Set
        End Property
        Public Property Col19() As String
            Get
                Return Texto("Col19")
            End Get
            Set(ByVal value As String)
                Me("Col19") = value
            End Set
        End Property
        Public Property Col20() As String
            Get
                Return Texto("Col20")
            End Get
            Set(ByVal value As String)
                Me("Col20") = value
            End Set
        End Property
        Public Property Col21() As String
            Get
                Return Texto("Col21")
            End Get
            Set(ByVal value As String)
                Me("Col21") = value
            End Set
        End Property
        Public Property Col22() As String
            Get
                Return Texto("Col22")
            End Get
            Set(ByVal value As String)
                Me("Col22") = value
            End Set
        End Property
        Public Property Col23() As String
            Get
                Return Texto("Col23")
            End Get
            Set(ByVal value As String)
                Me("Col23") = value
            End Set
        End Property
        Public Property Col24() As String
            Get
                Return Texto("Col24")
            End Get
            Set(ByVal value As String)
                Me("Col24") = value
            End Set
        End Property
        Public Property Col25() As String
            Get
                Return Texto("Col25")
            End Get
            Set(ByVal value As String)
                Me("Col25") = value
            End Set
        End Property
        Public Property Col26() As String
            Get
                Return Texto("Col26")
            End Get
            Set(ByVal value As String)
                Me("Col26") = value
            End Set
        End Property
        Public Property Col27() As String
            Get
                Return Texto("Col27")
            End Get
            Set(ByVal value As String)
                Me("Col27") = value
            End Set
        End Property
        Public Property Col28() As String
            Get
                Return Texto("Col28")
            End Get
            Set(ByVal value As String)
                Me("Col28") = value
            End Set
        End Property
        Public Property Col29() As String
            Get
                Return Texto("Col29")
            End Get
            Set(ByVal value As String)
                Me("Col29") = value
            End Set
        End Property
        Public Property Col30() As String
            Get
                Return Texto("Col30")
            End Get
            Set(ByVal value As String)
                Me("Col30") = value
            End Set
        End Property

        ''' <summary>
        ''' Imagen handles nulls the same way as the Col properties: a null Imagen reads as Nothing,
        ''' so a caller must check before using the bytes or their Length. The setter stores
        ''' whatever array it is given.
        ''' </summary>
        Public Property Imagen() As Byte()
            Get
                If Me.IsNull("Imagen") Then Return Nothing
                Return CType(Me("Imagen"), Byte())
            End Get
            Set(ByVal value As Byte())
                Me("Imagen") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' One picture per row (FrmGen22: a rendered sheet of three coupons).
    ''' </summary>
    Public Class dttImagenDataTable
        Inherits Global.System.Data.TypedTableBase(Of dttImagenRow)

        ''' <summary>
        ''' There is only one column, cImagen, at ordinal 0, so each row carries one picture's
        ''' bytes.
        ''' </summary>
        Public Sub New()
            Me.TableName = "dttImagen"
            Me.Columns.Add("cImagen", GetType(Byte()))
        End Sub

        ''' <summary>
        ''' As in dttReportesDataTable, NewRow goes through NewRowFromBuilder, so the cast holds.
        ''' The row stays detached until AdddttImagenRow adds it to Rows.
        ''' </summary>
        Public Function NewdttImagenRow() As dttImagenRow
            Return CType(Me.NewRow(), dttImagenRow)
        End Function

        Public Sub AdddttImagenRow(ByVal row As dttImagenRow)
            Me.Rows.Add(row)
        End Sub

        ''' <summary>
        ''' Makes every row of this table a dttImagenRow, matching GetRowType below.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New dttImagenRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(dttImagenRow)
        End Function
    End Class

    Public Class dttImagenRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property cImagen() As Byte()
            Get
                ' This check comes before the cast because CType cannot turn DBNull into Byte();
                ' an empty column reads as Nothing.
                If Me.IsNull("cImagen") Then Return Nothing
                Return CType(Me("cImagen"), Byte())
            End Get
            Set(ByVal value As Byte())
                Me("cImagen") = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Progress of production orders (FrmGen28, FrmGen29). The first eight columns follow the
    ''' Columns enums of both forms, which index the row by position; the grids bind them by name.
    ''' The ninth holds the "delivered / planned" text.
    ''' </summary>
    Public Class DataDataTable
        Inherits Global.System.Data.DataTable

        ''' <summary>
        ''' The table name "Data" is the name the grids bind to. Ordinals follow the array: ordpro
        ''' 0, codigo 1, producto 2, proceso 3, avance 4, cantidad 5, entregado 6, estatus 7, nombre
        ''' 8. Reordering the array would shift every position-based read.
        ''' </summary>
        Public Sub New()
            MyBase.New("Data")
            For Each columna As String In New String() {"ordpro", "codigo", "producto", "proceso", "avance", "cantidad", "entregado", "estatus", "nombre"}
                Me.Columns.Add(columna, GetType(String))
            Next
        End Sub

        ''' <summary>
        ''' The values are stored as given (a DBNull stays null).
        ''' </summary>
        Public Function AddDataRow(ByVal ordpro As Object, ByVal codigo As Object, ByVal producto As Object, ByVal proceso As Object, ByVal avance As Object,
                                   ByVal cantidad As Object, ByVal entregado As Object, ByVal estatus As Object, ByVal nombre As Object) As DataRow
            ' Inside DtsReportes the name DataRow means the nested class below, not
            ' System.Data.DataRow. The CType succeeds because NewRowFromBuilder creates that
            ' class.
            Dim fila As DataRow = CType(Me.NewRow(), DataRow)
            ' ItemArray assigns by position, so the parameter order must match the column order.
            ' Each String column converts a non-text value to text, so an Integer 40 passed as
            ' avance is stored as "40".
            fila.ItemArray = New Object() {ordpro, codigo, producto, proceso, avance, cantidad, entregado, estatus, nombre}
            ' The row is added before it is returned, so the caller gets a row that is already in
            ' the table and that any grid bound to it can show at once.
            Me.Rows.Add(fila)
            Return fila
        End Function

        ''' <summary>
        ''' Together with GetRowType, this makes every row of Data an instance of the nested
        ''' DataRow, so the typed proceso, nombre and entregas properties can be read from any row
        ''' of the table.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As Global.System.Data.DataRowBuilder) As Global.System.Data.DataRow
            Return New DataRow(builder)
        End Function

        Protected Overrides Function GetRowType() As Global.System.Type
            Return GetType(DataRow)
        End Function
    End Class

    Public Class DataRow
        Inherits Global.System.Data.DataRow

        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
        End Sub

        Public Property proceso() As String
            Get
                ' ToString turns DBNull into an empty string, so unlike the dttReportesRow getters
                ' this one never returns Nothing; an unset proceso reads as an empty string.
                Return Me("proceso").ToString()
            End Get
            Set(ByVal value As String)
                Me("proceso") = value
            End Set
        End Property

        ''' <summary>
        ''' The text FrmGen29 draws on the bar.
        ''' </summary>
        Public Property nombre() As String
            Get
                ' Same rule as proceso: a null nombre reads as an empty string.
                Return Me("nombre").ToString()
            End Get
            Set(ByVal value As String)
                Me("nombre") = value
            End Set
        End Property

        ''' <summary>
        ''' The delivered percentage, held in the "cantidad" column (its grid header is
        ''' "Porcentaje"); FrmGen29 strips the "%" and draws the bar from it.
        ''' </summary>
        Public Property entregas() As String
            Get
                ' The property name and the column name differ: entregas reads and writes the
                ' column "cantidad", not "entregado". For example, a row added with cantidad "75%"
                ' reads back "75%" here.
                Return Me("cantidad").ToString()
            End Get
            Set(ByVal value As String)
                Me("cantidad") = value
            End Set
        End Property
    End Class
End Class
