' Gathers the Windows Forms helpers the commercial forms share. Grids, combos and list boxes are
' filled from query results through CLSdevuelveDts. Key-press filters restrict what text boxes
' accept, and Mensaje shows status messages. Other helpers build SQL OR filters from comma lists,
' read the time from a server through netapi32, check process authorization and build the
' document-line grid columns from concept settings. Most lookups share the clsMiDataSet field.
' AutorizaProceso stores a timestamp in IDate, and CurrentTime and Autorizationdate read it back.
' obtieneCampos produces the comma-terminated list that ElaboraFiltro parses, and IdentUnico
' depends on FechaServer for its timestamp.
Option Strict Off
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports System.Data
Imports System.Data.SqlClient
Public Class CLSLlenaControl
    ''' <summary>Clases de mensaje de Mensaje (tipoMsn) con los nombres que usan las formas.</summary>
    Public Enum iTipoImagen As Short
        ''' <summary>
        ''' Informar and Limpiar both equal 0, so either can be passed as tipoMsn. Mensaje clears
        ''' the label only because the message text is empty, not because of this value.
        ''' </summary>
        Informar = 0
        Limpiar = 0
    End Enum
    Public Enum msgIcono As Short
        ''' <summary>
        ''' Matches the tipoMsn value that Mensaje shows in royal blue with the Info image.
        ''' </summary>
        INFORMACION = 0
    End Enum
    Public Enum TipoMensaje As Short
        ''' <summary>
        ''' In Mensaje, 1 selects orange text with the Alert image and 2 selects red text with the
        ''' _Error image.
        ''' </summary>
        MENSAJE_ADEVERTENCIA = 1
        MENSAJE_ERROR = 2
    End Enum
    ''' <summary>Rehace la lista de precios (lista) desde los ajustes por cliente (LISTA_v2), con los tres decimales del precio en la rejilla de Liberación (FrmVts01).</summary>
    Public Sub actualizalistap()
        Dim iClsMantto As New ClsManttoTablas
        ' Chooses the product table and key column by sTipoSistema. For one system type it joins
        ' mgw10005 on CIDPRODU01, otherwise admProductos on CIDPRODUCTO. The LISTA_v2 side always
        ' joins on CIDPRODU01.
        Dim productos As String = If(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005 P ON P.CIDPRODU01 = L.CIDPRODU01", "admProductos P ON P.CIDPRODUCTO = L.CIDPRODU01")
        ' Removes every row first, so the INSERT below rebuilds the table instead of adding to old
        ' rows.
        iClsMantto.operacion("DELETE FROM lista")
        ' The price kept is descuento percent of CPRECIO1, not the price minus a discount. For
        ' example, CPRECIO1 150 and descuento 90 give 135.000. The INNER JOIN drops LISTA_v2 rows
        ' whose product is not found.
        iClsMantto.operacion("INSERT INTO lista (cidclien01, cidprodu01, precio_m, clientepro, carta_a) SELECT L.CIDCLIEN01, L.CIDPRODU01, ROUND(P.CPRECIO1 * L.descuento / 100, 3), L.CLIENTEPRO, L.CARTA_A FROM LISTA_v2 L INNER JOIN " & productos)
    End Sub
''' <summary>
''' Shared query helper used by the fill methods, obtieneCampos, FechaServer and AutorizaProceso.
''' ElaboraFiltro and llenarColumnaConceptos create their own instance.
''' </summary>
Dim clsMiDataSet As New CLSdevuelveDts
''' <summary>
''' Holds Date.MinValue until AutorizaProceso or the Autorizationdate setter stores a value.
''' </summary>
Dim IDate As Date
#Region "METODOS PARA MOVER LA FECHA"
    ''' <summary>
    ''' Win32 call that allocates a TIME_OF_DAY_INFO buffer for the named server. The buffer has to
    ''' be released with NetApiBufferFree.
    ''' </summary>
    <DllImport("netapi32", CharSet:=CharSet.Unicode, ExactSpelling:=True, SetLastError:=True)> Private Shared Function NetRemoteTOD(<MarshalAs(UnmanagedType.LPWStr)> ByVal ServerName As String, ByRef BufferPtr As IntPtr) As Integer
    End Function
    <DllImport("netapi32", ExactSpelling:=True, SetLastError:=True)> Private Shared Function NetApiBufferFree(ByVal Buffer As IntPtr) As Integer
    End Function
    ''' <summary>
    ''' Filled by Marshal.PtrToStructure in declaration order, so the field order and Integer sizes
    ''' must stay as they are to match the native layout.
    ''' </summary>
    Structure TIME_OF_DAY_INFO
        Dim tod_elapsedt As Integer
        Dim tod_msecs As Integer
        ''' <summary>
        ''' Hours, minutes and seconds are UTC, and tod_timezone is the offset in minutes.
        ''' GetNetRemoteTOD subtracts that offset to get local time.
        ''' </summary>
        Dim tod_hours As Integer
        Dim tod_mins As Integer
        Dim tod_secs As Integer
        Dim tod_hunds As Integer
        Dim tod_timezone As Integer
        Dim tod_tinterval As Integer
        Dim tod_day As Integer
        Dim tod_month As Integer
        Dim tod_year As Integer
        Dim tod_weekday As Integer
    End Structure
    ''' <summary>
    ''' Returns the stored IDate, not the clock, so it shows whatever AutorizaProceso or the
    ''' Autorizationdate setter last wrote.
    ''' </summary>
    Public ReadOnly Property CurrentTime() As Date
        Get
            Return IDate
        End Get
    End Property
    Public Property Autorizationdate() As Date
        Get
            Return IDate
        End Get
        Set(ByVal value As Date)
            IDate = value
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Rebinds the grid to an empty clone (same columns, no rows) when the table has any rows; with
    ''' 0 rows the grid is left bound. The count is held in a Short, so more than 32,767 rows throws
    ''' OverflowException.
    ''' </summary>
    Public Sub LimpiaGrid(ByVal grdNombre As DataGridView, ByVal dttEnlazadoGrid As DataTable)
        Dim intResultado As Short = dttEnlazadoGrid.Rows.Count
        If intResultado < 1 = False Then
            grdNombre.DataSource = dttEnlazadoGrid.Clone()
        End If
    End Sub
    ''' <summary>
    ''' Binds through a BindingSource, so the caller keeps control of filtering and position on that
    ''' source.
    ''' </summary>
    Public Sub llenarGrid(ByVal GridClase As DataGridView, ByVal bs As BindingSource)
        GridClase.DataSource = bs
    End Sub
    Public Sub TrimDataGridView(ByRef miDataGrid As DataGridView)
        ' Both loops stop one short, so the last row and the last column are not visited. The last
        ' row is the new-row placeholder when the grid allows adding rows. With zero or one row
        ' nothing is changed.
        For Fila As Integer = 0 To miDataGrid.Rows.Count - 2
            For Columna As Integer = 0 To miDataGrid.Columns.Count - 2
                If IsDBNull(miDataGrid.Rows(Fila).Cells(Columna).Value) = False Then
                    ' Tests the cell's declared ValueType, not the runtime type of its value.
                    If miDataGrid.Rows(Fila).Cells(Columna).ValueType.ToString() = "System.String" Then
                        miDataGrid.Rows(Fila).Cells(Columna).Value = Trim(miDataGrid.Rows(Fila).Cells(Columna).Value)
                    End If
                    If miDataGrid.Rows(Fila).Cells(Columna).ValueType.ToString = "System.DateTime" Then
                        ' Blanks cells holding 30/12/1899, the OLE Automation zero date. With
                        ' Option Strict Off the string is converted using the current culture, so
                        ' the match needs a day-first date format.
                        If miDataGrid.Rows(Fila).Cells(Columna).Value = "30/12/1899" Then
                            miDataGrid.Rows(Fila).Cells(Columna).Value = ""
                        End If
                    End If
                End If
            Next Columna
        Next Fila
    End Sub
    Public Sub editaGrid(ByVal GridClase As DataGridView, ByVal estilo As DataGridViewEditingControlShowingEventArgs)
        ' CType throws InvalidCastException when the editing control is not a text box, for
        ' example in a combo column.
        Dim txt As DataGridViewTextBoxEditingControl = CType(estilo.Control, DataGridViewTextBoxEditingControl)
        ' Zero is BorderStyle.None, so the editor has no border inside the cell.
        txt.BorderStyle = 0
        Dim sty As DataGridViewCellStyle = estilo.CellStyle
    End Sub
    Public Sub llenaComboGrid(ByVal columna As DataGridViewComboBoxColumn, ByVal campo As String, ByVal tabla As String, ByVal condicion As String)
        Dim ds As DataSet = clsMiDataSet.DevuelveDTS(campo, tabla, condicion, 0)
        Dim tb As DataTable = ds.Tables(0)
        ' Adds trimmed first-column values to the existing Items without clearing them, so calling
        ' this twice lists every value twice.
        For i As Integer = 0 To tb.Rows.Count - 1
            columna.Items.Add(Microsoft.VisualBasic.Trim(tb.Rows(i).Item(0).ToString))
        Next
    End Sub
    Public Sub llenaCombo(ByVal combo As ComboBox, ByVal campo As String, ByVal tabla As String, ByVal condicion As String)
        Dim ds As DataSet = clsMiDataSet.DevuelveDTS(campo, tabla, condicion, 0)
        ' DisplayMember and ValueMember are not set here, so the caller decides which column is
        ' shown.
        combo.DataSource = ds.Tables(0)
    End Sub
    Public Sub llenalisbox(ByVal list As ListBox, ByVal campo As String, ByVal tabla As String, ByVal condicion As String)
        Dim ds As DataSet = clsMiDataSet.DevuelveDTS(campo, tabla, condicion, 0)
        ' Same binding as llenaCombo. The caller sets which column the list displays.
        list.DataSource = ds.Tables(0)
    End Sub
    Public Sub LimpiaCombo(ByVal cboNombre As ComboBox, ByVal dttEnlazadoCombo As DataTable)
        ' The count is held in a Short, so more than 32,767 rows throws OverflowException.
        Dim intResultado As Short = dttEnlazadoCombo.Rows.Count
        ' Unlike LimpiaGrid, the threshold here is 2 rows. A table with exactly one row stays
        ' bound, and two or more rows are replaced by an empty schema clone.
        If intResultado < 2 = False Then
            cboNombre.DataSource = dttEnlazadoCombo.Clone()
        End If
    End Sub
    Public Sub Letras(ByVal caracter As System.Windows.Forms.KeyPressEventArgs, ByVal Control As System.Windows.Forms.TextBox, Optional ByVal Longitud As Integer = 32767)
        ' Enter queues a Tab to move focus but is not marked handled, so it continues into the
        ' checks below.
        If caracter.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
        If caracter.KeyChar = ChrW(Keys.Back) Then
            ' Backspace is not marked handled, so the text box still processes it and a Delete
            ' keystroke is also queued.
            SendKeys.Send("{delete}")
        Else
            ' When the whole text is selected, it is cleared before the key lands, so typing
            ' replaces the value. Empty text matches too, and clearing it has no effect.
            If Control.SelectedText = Control.Text Then
                Control.Clear()
            End If
            ' Rejects the key once the length reaches Longitud. For example, Longitud 5 with text
            ' "abcde" blocks a sixth character. The default 32767 matches the text box's default
            ' MaxLength.
            If Len(Control.Text) < Longitud = False Then
                caracter.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Key-press filter for decimal input. Longitud is the total length and nDecimales the digits
    ''' allowed after the point.
    ''' </summary>
    Public Sub numeros(ByVal numero As System.Windows.Forms.KeyPressEventArgs, ByVal Control As System.Windows.Forms.TextBox, Optional ByVal Longitud As Integer = 32767, Optional ByVal nDecimales As Integer = 0)
        ' Backspace exits here, before any length or character check.
        If numero.KeyChar = ChrW(Keys.Back) Then
            SendKeys.Send("{delete}")
            Exit Sub
        End If
        If numero.KeyChar = ChrW(Keys.Enter) Then
            ' Enter is marked handled and a Tab is queued. It is then also rejected below because
            ' it is not in the allowed character list.
            numero.Handled = True
            SendKeys.Send("{TAB}")
        End If

        If Control.SelectedText = Control.Text Then
            Control.Clear()
        End If
        ' Blocks only when the length is strictly greater than Longitud, one character later than
        ' Letras and Enteros. With Option Strict Off, -1 converts to True.
        If Len(Control.Text) > Longitud Then
            numero.Handled = -1
            Exit Sub
        Else
            ' Only digits and the point get past this check. Letters, signs and control characters
            ' are swallowed.
            If InStr(1, "0123456789." & vbBack, numero.KeyChar) = 0 Then
                numero.Handled = True
                Exit Sub
            End If
            If numero.KeyChar = "." Then
                ' A second point is rejected. A first point is accepted regardless of how many
                ' integer digits there are.
                If InStr(Control.Text, ".", CompareMethod.Text) > 0 Then
                    numero.Handled = -1
                End If
            Else
                Dim sLargo As String = ""
                Dim sDecimales As String = ""
                ' Integer-part limit after reserving room for the point and the decimals. For
                ' example, Longitud 10 with nDecimales 2 gives 7.
                Dim iLargo As Int16 = Longitud - (nDecimales + 1)
                If Control.Text <> "" Then
                    Dim result As Array = Control.Text.Split(CChar("."))
                    If result.Length = 1 Then
                        sLargo = result(0)
                    Else
                        sLargo = result(0)
                        sDecimales = result(1)
                    End If

                    ' When the integer part is full and there is no point yet, digits are refused
                    ' and only a point can follow. With a limit of 7, "1234567" accepts "." but
                    ' not "8".
                    If sLargo.Length = iLargo Then
                        If InStr(Control.Text, ".", CompareMethod.Text) = 0 Then
                            numero.Handled = True
                            Exit Sub
                        End If
                    End If
                    ' With the decimals full, every digit is refused because the check looks at
                    ' the text, not the caret. For example, "12.34" with nDecimales 2 takes no
                    ' more digits. When nDecimales is 0 this rule never applies.
                    If sDecimales.Length = nDecimales And nDecimales > 0 Then
                        numero.Handled = True
                        Exit Sub
                    End If

                End If

            End If
        End If

        If Control.Text = "" And numero.KeyChar = "" Then
            Control.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Key-press filter for arithmetic expressions. It accepts digits, the point, parentheses and
    ''' the four operators, with no length limit and no check of the expression's structure.
    ''' </summary>
    Public Sub formulas(ByVal numero As System.Windows.Forms.KeyPressEventArgs, ByVal Control As System.Windows.Forms.TextBox)
        If numero.KeyChar = ChrW(Keys.Back) Then
            SendKeys.Send("{delete}")
            Exit Sub
        End If
        If numero.KeyChar = ChrW(Keys.Enter) Then
            ' Zero converts to False here. Enter is still marked handled by the character check
            ' below because it is not in the allowed list.
            numero.Handled = 0
            SendKeys.Send("{TAB}")
        End If

        If Control.SelectedText = Control.Text Then
            Control.Clear()
        End If
        If InStr(1, "0123456789.()/*-+" & vbBack, numero.KeyChar) = 0 Then
            numero.Handled = True
            Exit Sub
        End If

    End Sub
    ''' <summary>
    ''' Key-press filter for whole numbers up to Longitud characters.
    ''' </summary>
    Public Sub Enteros(ByVal numero As System.Windows.Forms.KeyPressEventArgs, ByVal Control As System.Windows.Forms.TextBox, Optional ByVal Longitud As Integer = 32767)
        If numero.KeyChar = ChrW(Keys.Enter) Then
            SendKeys.Send("{TAB}")
        End If
        If numero.KeyChar = ChrW(Keys.Back) Then
            SendKeys.Send("{delete}")
        Else
            If Control.SelectedText = Control.Text Then
                Control.Clear()
            End If
            ' Uses the same length rule as Letras: no character is accepted once the length
            ' reaches Longitud.
            If Len(Control.Text) < Longitud = False Then
                numero.Handled = True
            Else
                If InStr(1, "0123456789" & vbBack, numero.KeyChar) = 0 Then
                    ' Instead of setting Handled, a rejected character is replaced by the Escape
                    ' character. Enter also ends up here after its Tab has been queued.
                    numero.KeyChar = Chr(Keys.Escape)
                End If
            End If
            If Control.Text = "" And numero.KeyChar = "" Then
                Control.Text = "0"
            End If
        End If


    End Sub
    ''' <summary>
    ''' Reaches only text boxes placed directly inside a GroupBox or Panel that is itself a direct
    ''' child of the form. Text boxes directly on the form or nested deeper are left untouched.
    ''' </summary>
    Public Sub limpiarControl(ByVal frm As Form, ByVal valor As Boolean)
        For Each ctl As Control In frm.Controls
            If TypeOf ctl Is GroupBox Or TypeOf ctl Is Panel Then
                For Each Ctl1 As Control In ctl.Controls
                    If TypeOf Ctl1 Is TextBox Then
                        CType(Ctl1, TextBox).Text = ""
                        ' The same flag that clears the text also sets Enabled, so True leaves the
                        ' boxes empty and editable.
                        CType(Ctl1, TextBox).Enabled = valor
                    End If

                Next
            End If

        Next
    End Sub
    Public Function IdentUnico() As String
        Dim Fecha As Date = FechaServer()
        ' Joins the date and time parts with no padding. For example, 5 March 2024 09:07:03.045
        ' gives "53202497345". Hex then reads this digit string as a number and returns it in
        ' hexadecimal.
        Dim Cadena As String = DateAndTime.Day(Fecha) & Month(Fecha) & Year(Fecha) & Hour(Fecha) & Minute(Fecha) & Second(Fecha) & Fecha.Millisecond
        Return Hex(Cadena)
    End Function
    ''' <summary>
    ''' Returns Nothing, that is DateTime.MinValue, when the call fails or throws, because the Catch
    ''' is empty and nothing is returned after it. FechaServer relies on that value.
    ''' </summary>
    Function GetNetRemoteTOD(strServerName As String) As DateTime
        Try
            Dim TodInfo As TIME_OF_DAY_INFO
            Dim Results As Integer, Buffer As IntPtr, InfoTime As DateTime = Nothing
            strServerName = strServerName + Chr(0)
            Results = NetRemoteTOD(strServerName, Buffer)
            ' Zero is the success code. Only then is the buffer copied into TodInfo and freed.
            If Results = 0 Then
                TodInfo = CType(Marshal.PtrToStructure(Buffer, GetType(TIME_OF_DAY_INFO)), TIME_OF_DAY_INFO)
                ' Frees the buffer only after PtrToStructure has copied it into the managed
                ' structure.
                NetApiBufferFree(Buffer)
                ' Converts UTC to local time by taking the offset from the minutes, and TimeSerial
                ' carries the excess into hours. For example, 18:30 with an offset of 360 gives
                ' TimeSerial(18, -330, s), which is 12:30. The date part comes from the UTC day as
                ' reported.
                InfoTime = CDate(DateSerial(TodInfo.tod_year, TodInfo.tod_month, TodInfo.tod_day) & " " & TimeSerial(TodInfo.tod_hours, TodInfo.tod_mins - TodInfo.tod_timezone, TodInfo.tod_secs))
            End If
            Return InfoTime
        Catch
        End Try
    End Function
    ''' <summary>
    ''' Returns the clock of the server named in tblconceptostk, or the local clock when no server
    ''' is set or the connection flag is off. If an exception is caught, a message is shown and the
    ''' default Date is returned.
    ''' </summary>
    Public Function FechaServer() As Date
        Try
            Dim mgr As New ClsManttoTablas
            Dim Resp As Date = Now
            Dim dir As String
            ' Creates the settings row on first use. Its clave starts empty, so the local clock is
            ' used until a server name is stored.
            If clsMiDataSet.DevuelveBand("clave", "tblconceptostk", "WHERE ident = 2 AND ctipodoc = 5001") = False Then
                mgr.operacion("INSERT INTO tblconceptostk VALUES( 2, '', 'Dirección del Servidor SQL Server', 'Admin', 5001, 0)")
            End If
            dir = Trim(clsMiDataSet.DevuelveValor("clave", "tblconceptostk", "WHERE ident = 2 AND ctipodoc = 5001", "S"))
            If dir <> "" And My.Settings.IsConected = True Then
                Dim FechaServidor As New DateTime
                FechaServidor = GetNetRemoteTOD(dir)
                ' A result later than DateTime.MinValue means the remote call succeeded.
                If FechaServidor > Nothing Then
                    Resp = FechaServidor
                Else
                    ' A failed remote call turns the flag off, so later calls skip the network and
                    ' use Now.
                    My.Settings.IsConected = False
                End If
            Else
                Resp = Now
            End If
            Return Resp
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Function
    ''' <summary>
    ''' The label font is reset on every call. An empty message clears the label and hides the
    ''' picture whatever tipoMsn is.
    ''' </summary>
    Public Sub Mensaje(ByRef lblMsn As Label, ByRef picMsn As PictureBox, Optional ByVal mensaje As String = "", Optional ByVal tipoMsn As Short = 0)
        lblMsn.Font = New Font("Arial", 10, FontStyle.Regular)
        If mensaje = "" Then
            lblMsn.Text = ""
            picMsn.Visible = False
            Exit Sub
        End If
        Select Case tipoMsn
            ' 0 and any value outside 1 to 3 fall back to the blue information style.
            Case 0, Is < 0, Is > 3
                lblMsn.ForeColor = Color.RoyalBlue
                lblMsn.Text = mensaje
                picMsn.Image = My.Resources.Info
                picMsn.Visible = True
            Case 1
                lblMsn.ForeColor = Color.FromArgb(255, 128, 0)
                lblMsn.Text = mensaje
                picMsn.Image = My.Resources.Alert
                picMsn.Visible = True
            Case 2
                lblMsn.ForeColor = Color.Red
                lblMsn.Text = mensaje
                picMsn.Image = My.Resources._Error
                picMsn.Visible = 1
            ' 3 uses the same blue text as information but with the loading image.
            Case 3
                lblMsn.ForeColor = Color.RoyalBlue
                lblMsn.Text = mensaje
                picMsn.Image = My.Resources.loading
                picMsn.Visible = True
        End Select
    End Sub
    ''' <summary>
    ''' Turns a comma-terminated list into an OR filter. The list comes from the clave of
    ''' tblconceptostk with ident = identCon and ctipodoc = 1000, or from cadenaCond when identCon
    ''' is 0.
    ''' </summary>
    Public Function ElaboraFiltro(ByVal identCon As Integer, ByVal CampoEval As String, Optional tipo As String = "", Optional cadenaCond As String = "") As String
        Dim Resp As String
        Dim MyDataSet As New CLSdevuelveDts
        Dim cadenatmp As String = ""
        Dim cadena As String = ""
        Dim datOri As String = ""
        If identCon <> 0 Then
            datOri = Trim(MyDataSet.DevuelveValor("RTRIM(LTRIM(clave))", "tblconceptostk", " where ident=" & identCon & " and ctipodoc=1000", "S"))
            ' A missing or blank setting returns "0" instead of a filter.
            If datOri = "NULL" Or datOri = "" Then
                Resp = "0"
                Return Resp
            End If
        Else
            datOri = cadenaCond
        End If

        datOri = Trim(datOri)
        Dim longit = Len(datOri)
        ' Each value is emitted when its comma is reached. For example, "3,7," with field F gives
        ' " F=3 OR  F=7 OR ". Text after the last comma is emitted only when the list has no comma
        ' at all.
        For i = 1 To longit
            If Mid(datOri, i, 1) <> "," Then
                cadenatmp += Mid(datOri, i, 1)
            Else
                ' Only a single quote is used as a delimiter around values. Any other tipo leaves
                ' the values unquoted.
                If tipo = "'" Then
                    cadena = cadena & " " & CampoEval & "=" & tipo & cadenatmp & tipo & " OR "
                    cadenatmp = ""
                Else
                    cadena = cadena & " " & CampoEval & "=" & cadenatmp & " OR "
                    cadenatmp = ""
                End If

            End If
        Next
        If cadena <> "" Then
            ' Strips the trailing " OR " and wraps the rest in parentheses. The example above
            ' becomes "( F=3 OR  F=7)".
            Resp = "(" & Mid(cadena, 1, Len(cadena) - 4) & ")"
        Else
            ' With no comma, the raw text is returned without the field name, for example "7". An
            ' empty list returns "".
            Resp = cadenatmp
        End If
        Return Resp
    End Function
    ''' <summary>
    ''' Returns the column values as "a,b,c,", the comma-terminated form ElaboraFiltro expects.
    ''' Returns "" when the query yields no rows. campo must match the result column name,
    ''' because rows are read by that name.
    ''' </summary>
    Public Function obtieneCampos(ByVal campo As String, ByVal Tabla As String, ByVal condicion As String) As String
        Dim tblTmp As DataTable
        Dim datos As String = ""
        tblTmp = clsMiDataSet.DevuelveDTS(campo, Tabla, condicion, 0).Tables(0)

        For Each tbl As DataRow In tblTmp.Rows
            datos = datos & tbl(campo) & ","
        Next
        Return datos
    End Function
    Public Sub BloqueaControl(ByVal frm As Form, Optional ByVal valor As Boolean = True)
        For Each ctlPro As Control In frm.Controls
            ' The control named pnlMsg keeps its current state.
            If ctlPro.Name <> "pnlMsg" Then
                ' With Option Strict Off, True converts to -1, so only False equals 0. False
                ' re-enables the controls and True disables them. Only top-level controls are
                ' changed, and their children follow their parent's Enabled state.
                If valor = 0 Then
                    ctlPro.Enabled = True
                Else
                    ctlPro.Enabled = False
                End If
            End If
        Next
        If valor = 0 Then
            frm.ControlBox = True
        Else
            ' Zero hides the control box while the form is locked, so the window cannot be closed
            ' from the title bar.
            frm.ControlBox = 0
        End If
    End Sub
    ''' <summary>
    ''' Pads with leading zeros up to longCadena. For example, "45" with 5 gives "00045". Because
    ''' the argument is ByRef, the caller's variable is changed too. Longer input is returned
    ''' unchanged.
    ''' </summary>
    Public Function agregaCerosF(ByRef AgregaCeros As String, ByRef longCadena As Int16) As String

        For i As Object = AgregaCeros.Length + 1 To longCadena
            AgregaCeros = "0" + AgregaCeros
        Next
        Return AgregaCeros
    End Function
    Public Function AutorizaProceso(ByRef clave As String, ByRef NumProc As Integer) As Integer
        Dim resp As Integer
        Dim rutacatalogos As String = FrmPrincipal.PRutaEmpresa
        Dim rutaTmp As String
        ' The lookup connects to another database: for the first system type, the folder part of
        ' PRutaEmpresa; for the second, a fixed catalog name; otherwise sBaseDatos.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            rutaTmp = Mid(rutacatalogos, 1, rutacatalogos.LastIndexOf("\"))
        Else
            If OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
                rutaTmp = "CompacWAdmin"
            Else
                rutaTmp = OdbConnection.sBaseDatos
            End If
        End If
        OdbConnection.CreaConnection(rutaTmp, OdbConnection.sTipoSistema)
        Dim autoproces As String
        ' Replace doubles single quotes so the key can sit inside the SQL literal.
        autoproces = clsMiDataSet.DevuelveValor("autoproces", "tbl00001tk", "WHERE clave='" & Replace(clave, "'", "''") & "'", "S")
        ' Switches back to the company connection, so later queries run against PRutaEmpresa
        ' again.
        OdbConnection.CreaConnection(rutacatalogos, OdbConnection.sTipoSistema)
        If autoproces = "NULL" Then
            resp = 2
        Else
            ' Modulus in seconds for NumProc hours. NumProc 0 makes the Mod below throw
            ' DivideByZeroException when the stored value is positive.
            Dim prodiv As Integer = NumProc * 3600
            ' Converted implicitly, so a non-numeric stored value throws InvalidCastException.
            Dim valor As Integer = autoproces
            If valor > 0 Then
                prodiv = valor Mod prodiv
                ' Remainder at least NumProc gives 2 and stamps IDate. A smaller remainder gives
                ' 1. For example, with NumProc 5 the modulus is 18000: 36003 leaves 3 and gives 1,
                ' and 36010 leaves 10 and gives 2.
                If prodiv < NumProc = False Then
                    resp = 2
                    IDate = Date.Now
                Else
                    resp = 1
                End If
            Else
                resp = 0
            End If
        End If
        Return resp
    End Function
    ''' <summary>
    ''' Rebuilds the grid's columns in the field order of the SELECT below. Its first row supplies
    ''' widths and per-column flags, and the first row of mgw10000 supplies the captions.
    ''' </summary>
    Public Sub llenarColumnaConceptos(ByRef doctoGrid As DataGridView, ByRef sConcepCodigo As String)

        Dim clsConcepto As New CLSdevuelveDts
        ' Fields 0 to 8 are widths. Fields 9 to 47 are flags, one for each optional grid column.
        ' CANTIDAD and UNIDAD are the literals 4 and 3, so those two columns are always added.
        Dim dtsConG As DataTable = clsConcepto.DevuelveDTS("CANCHOCO01,CANCHONO01,CANCHOCO02,CANCHOIM01,CANCHOPO01,CANCHOUN01,CANCHORE01,CANCHOFE01,CANCHOTE01,CUSANOMB03,CUSAALMA01,4 as CANTIDAD,3 as UNIDAD,CUSAEXIS01,CUSAPRECIO,CUSACOST01,CUSANETO,CUSAPORC06,CUSADESC01,CUSAPORC07,CUSADESC02,CUSAPORC08,CUSADESC03,CUSAPORC09,CUSADESC04,CUSAPORC10,CUSADESC05,CUSAPORC01,CUSAIMPU01,CUSAPORC02,CUSAIMPU02,CUSAPORC03,CUSAIMPU03,CUSAPORC04,CUSARETE01,CUSAPORC05,CUSARETE02,CUSATOTAL,CUSAREFE01,CUSATEXT01,CUSATEXT02,CUSATEXT03,CUSAFECH03,CUSAIMPO01,CUSAIMPO02,CUSAIMPO03,CUSAIMPO04,CUSAOBSE01", "mgw10006", "WHERE ccodigoc01='" & Replace(sConcepCodigo, "'", "''") & "'", 0).Tables(0)
        Dim dtsConex As DataTable = clsConcepto.DevuelveDTS("Cnombred01,Cnombred02,Cnombred03,Cnombred04,Cnombred05,Cnombrei01,Cnombrei02,Cnombrei03,Cnombrer01,Cnombrer02,cmovtexex1,cmovtexex2,cmovtexex3,cmovfecex1,Cmovimpex1,Cmovimpex2,Cmovimpex3,Cmovimpex4", "mgw10000", "", 0).Tables(0)

        ' Columns are removed first, so each call starts from an empty grid.
        doctoGrid.Columns.Clear()
        Dim i As Integer = 0
        For i = 0 To dtsConG.Columns.Count - 1
            Dim nomColumna As String = Nothing
            Dim columnUsu As DataGridViewColumn = New DataGridViewTextBoxColumn()
            If i = 0 Then
                columnUsu.HeaderText = "Código"
                ' The code column is always added, with a width taken from field 0.
                columnUsu.Width = CInt(dtsConG(0).Item(0).ToString)
                columnUsu.Name = "Ccodigo"
                doctoGrid.Columns.Add(columnUsu)
            ElseIf dtsConG(0).Item(i).ToString >= 1.0 Then
                If CInt(dtsConG(0).Item(i).ToString) > 0 Then
                    columnUsu.Visible = 1
                Else
                    columnUsu.Visible = 0
                End If
                ' A flag of 2 makes the column read-only. Other values leave it editable.
                If CInt(dtsConG(0).Item(i).ToString) = 2 Then
                    columnUsu.ReadOnly = 1
                Else
                    If CInt(dtsConG(0).Item(i)) = 0 Then
                        columnUsu.ReadOnly = 0
                    End If
                End If
                Select Case i
                    Case 9
                        nomColumna = "Nombre"
                        ' From here each case takes its width from one of fields 1 to 8. Field 3
                        ' (CANCHOIM01) serves every amount column.
                        columnUsu.Width = CInt(dtsConG(0).Item(1).ToString)
                        columnUsu.Name = "Cnombre"
                    Case 10
                        nomColumna = "Almacén"
                        columnUsu.Width = CInt(dtsConG(0).Item(2).ToString)
                        columnUsu.Name = "Calmacen"
                    Case 11
                        nomColumna = "Cantidad"
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        ' Numeric columns are aligned to the bottom right.
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Ccantidad"
                    Case 12
                        nomColumna = "Unidad"
                        ' The unit column takes its width from field 5, not from the amount width.
                        columnUsu.Width = CInt(dtsConG(0).Item(5).ToString)
                        columnUsu.Name = "Cunidad"
                    Case 13
                        nomColumna = "Existencia"
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cexistencia"
                    Case 14
                        nomColumna = "Precio"
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cprecio"
                    Case 15
                        nomColumna = "Costo"
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Ccosto"
                    Case 16
                        nomColumna = "NETO"
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cneto"
                    Case 17
                        ' Discount, tax and withholding columns come in pairs. The percentage
                        ' column has "%" before the caption and field 4's width, and the amount
                        ' column uses the same caption with field 3's width.
                        nomColumna = dtsConex(0).Item(0).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporDesc1"
                    Case 18
                        nomColumna = dtsConex(0).Item(0).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cdesc1"
                    Case 19
                        nomColumna = dtsConex(0).Item(1).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporDesc2"
                    Case 20
                        nomColumna = dtsConex(0).Item(1).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cdesc2"
                    Case 21
                        nomColumna = dtsConex(0).Item(2).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporDesc3"
                    Case 22
                        nomColumna = dtsConex(0).Item(2).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cdesc3"
                    Case 23
                        nomColumna = dtsConex(0).Item(3).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporDesc4"
                    Case 24
                        nomColumna = dtsConex(0).Item(3).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cdesc4"
                    Case 25
                        nomColumna = dtsConex(0).Item(4).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporDesc5"
                    Case 26
                        nomColumna = dtsConex(0).Item(4).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cdesc5"
                    Case 27
                        nomColumna = dtsConex(0).Item(5).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        ' Captions at positions 5 to 7 of the mgw10000 row name the three tax
                        ' pairs.
                        columnUsu.Name = "CporImpueto1"
                    Case 28
                        nomColumna = dtsConex(0).Item(5).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cimpuesto1"
                    Case 29
                        nomColumna = dtsConex(0).Item(6).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporImpuesto2"
                    Case 30
                        nomColumna = dtsConex(0).Item(6).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cimpuesto2"
                    Case 31
                        nomColumna = dtsConex(0).Item(7).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporImpuesto3"
                    Case 32
                        nomColumna = dtsConex(0).Item(7).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cimpuesto3"
                    Case 33
                        nomColumna = dtsConex(0).Item(8).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        ' Positions 8 and 9 name the two withholding pairs.
                        columnUsu.Name = "CporRetencion1"
                    Case 34
                        nomColumna = dtsConex(0).Item(8).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cretencion1"
                    Case 35
                        nomColumna = dtsConex(0).Item(9).ToString.Trim
                        nomColumna = "%" & nomColumna
                        columnUsu.Width = CInt(dtsConG(0).Item(4).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CporRetencion2"
                    Case 36
                        nomColumna = dtsConex(0).Item(9).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Cretencion2"
                    Case 37
                        nomColumna = "Total"
                        columnUsu.Width = CInt(dtsConG(0).Item(3).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "Ctotal"
                    Case 38
                        nomColumna = "Referencia"
                        columnUsu.Width = CInt(dtsConG(0).Item(6).ToString)
                        columnUsu.Name = "Creferencia"
                    Case 39
                        ' The extra text and amount columns use captions 10 to 17 and field 8's
                        ' width. The extra date column uses caption 13 and field 7's width.
                        nomColumna = dtsConex(0).Item(10).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CtextoExt1"
                    Case 40
                        nomColumna = dtsConex(0).Item(11).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CtextoExt2"
                    Case 41
                        nomColumna = dtsConex(0).Item(12).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CtextoExt3"
                    Case 42
                        nomColumna = dtsConex(0).Item(13).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(7).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CfechaExt"
                    Case 43
                        nomColumna = dtsConex(0).Item(14).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CimporteExt1"
                    Case 44
                        nomColumna = dtsConex(0).Item(15).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CimporteExt2"
                    Case 45
                        nomColumna = dtsConex(0).Item(16).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CimporteExt3"
                    Case 46
                        nomColumna = dtsConex(0).Item(17).ToString.Trim
                        columnUsu.Width = CInt(dtsConG(0).Item(8).ToString)
                        columnUsu.DefaultCellStyle.Alignment = DataGridViewContentAlignment.BottomRight
                        columnUsu.Name = "CimporteExt4"
                    Case 47
                        nomColumna = "Observ."
                        ' Observations share field 7's width with the extra date column.
                        columnUsu.Width = CInt(dtsConG(0).Item(7).ToString)
                        columnUsu.Name = "Cobservaciones"

                End Select
                ' The header is set after the case, so a flag index without a case here adds a
                ' column with no header and no Name.
                columnUsu.HeaderText = nomColumna
                doctoGrid.Columns.Add(columnUsu)
            End If
        Next

    End Sub
End Class
