' Computes product stock for the commercial module by querying whichever database
' OdbConnection.sTipoSistema names. ExistenciasAdmin and ExistenciasAdmin2 build a one-month
' entries-minus-exits query whose table and column names depend on the system type, passing the
' product id through IdProductoSql before it is concatenated into SQL; ExistenciasAdmin2 only adds
' an optional month and year in place of the server date. ExistenciasLoteValor instead totals the
' per-lot units returned by ExistenciasLote. Option Compare Text makes every string comparison
' here case-insensitive, including the system-type and "NULL" checks.
Option Compare Text

Imports System.Data
Imports System.Data.OleDb
Imports System.Linq
Imports System.Globalization

Imports System.Runtime.Serialization.Formatters.Binary
Imports Microsoft.VisualBasic.Compatibility.VB6
'-----------------------------------
Partial Public Class ClsFuncionesTK

#Region "Existencias"


    ''' <summary>
    ''' Round-trips the id through Long.Parse so only an optional sign and digits reach the SQL
    ''' text: surrounding whitespace and leading zeros are dropped (" 0042 " gives "42"), and
    ''' non-numeric or out-of-range input throws before any query is built.
    ''' </summary>
    Private Shared Function IdProductoSql(ByVal sId As String) As String
        Return Long.Parse(sId, NumberStyles.Integer, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)
    End Function

    Public Function ExistenciasLoteValor(ByRef Cidprodu01B As Integer, ByRef SFiltroAlm As String,
                                   ByRef LotesCeroB As Short, RequiereCliB As Short, LoteEspecifico As String, LoteDisp As Byte) As Integer
        'DEVUELVE LAS EXISTENCIAS EN UNIDADES
        Dim ExistenciasLoteB As Double = 0
        Dim RegistrosLote As Integer = 0
        Dim DtLotes As New DataTable
        ' Forwards the specific-lot filter to ExistenciasLote; each returned row adds its
        ' CUNIDADES value to the running total.
        DtLotes = ExistenciasLote(Cidprodu01B, SFiltroAlm, 0, 1, LoteEspecifico)
        RegistrosLote = DtLotes.Rows.Count
        If RegistrosLote > 0 Then
            For Each Lote As DataRow In DtLotes.Rows
                ExistenciasLoteB = ExistenciasLoteB + Lote("CUNIDADES")
            Next
        Else
            ExistenciasLoteB = 0
        End If
        ' CInt rounds half to even, so 2.5 units gives 2 and 3.5 gives 4; a total beyond Integer
        ' range throws OverflowException.
        ExistenciasLoteValor = CInt(ExistenciasLoteB)
    End Function

    Function ExistenciasAdmin(ByRef SCIDPRODU01 As String, ByRef CfiltroAlmacen As String) As Double

        'Según el sistema (AdminPAQ o Lorlerel) las vistas de entradas y salidas se llaman diferente y también sus nombres de campo
        If CfiltroAlmacen = "NULL" Or IsNothing(CfiltroAlmacen) = True Then
            ' Because the parameter is ByRef, replacing a missing filter with "0" also changes the
            ' caller's variable; the filter text is appended verbatim after AND in the WHERE
            ' clause.
            CfiltroAlmacen = "0"
        End If

        Dim Feci As Date = ICLSLlenaControl.FechaServer
        Dim aniofecha As Integer = Year(Feci)
        Dim mesfecha As Integer = Month(Feci)

        Dim VistaEntradaMes As String
        Dim VistaSalidaMes As String

        ' AdminPAQ month columns are numbered one above the calendar month and padded to two
        ' digits: March gives CENTRADA04, August CENTRADA09, September CENTRADA10 and December
        ' CENTRADA13. Other systems use the unpadded month, as in CENTRADASPERIODO3.
        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            If mesfecha < 9 Then
                VistaEntradaMes = "CENTRADA0" + Trim(mesfecha + 1)
                VistaSalidaMes = "CSALIDAS0" + Trim(mesfecha + 1)
            Else
                VistaEntradaMes = "CENTRADA" + Trim(mesfecha + 1)
                VistaSalidaMes = "CSALIDAS" + Trim(mesfecha + 1)
            End If
        Else
            VistaEntradaMes = "CENTRADASPERIODO" + Trim(mesfecha)
            VistaSalidaMes = "CSALIDASPERIODO" + Trim(mesfecha)
        End If

        Dim Dtts As DataTable
        Dim existp As Double
        Dim existe As Double
        Dim Existencia As Double
        Dim sIdProducto As String = IdProductoSql(SCIDPRODU01)

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            ' Joins stock rows to the fiscal year whose first period starts in the reference year,
            ' so only that year's column for the chosen month is summed.
            Dtts = ICLSdevuelveDts.DevuelveDTS("SUM(" + VistaEntradaMes + ") AS ENTRADAS,SUM(" + VistaSalidaMes + ") AS SALIDAS",
                        "MGW10031 M31 RIGHT JOIN MGW10030 M30 ON M31.CIDEJERC01=M30.CIDEJERC01",
                        "WHERE YEAR(M31.CFECINIP01)=" & aniofecha & " AND M30.CIDPRODU01=" + sIdProducto + " AND " + CfiltroAlmacen, 0).Tables(0)

        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            Dtts = ICLSdevuelveDts.DevuelveDTS("SUM(" + VistaEntradaMes + ") AS ENTRADAS,SUM(" + VistaSalidaMes + ") AS SALIDAS",
                        "admEjercicios M31 RIGHT JOIN admExistenciaCosto M30 ON M31.CIDEJERCICIO=M30.CIDEJERCICIO",
                        "WHERE YEAR(M31.CFECINIPERIODO1)=" & aniofecha & " AND M30.CIDPRODUCTO=" + sIdProducto + " AND " + CfiltroAlmacen, 1).Tables(0)
        Else
            ' Any other system type sums Quantity from the kardex table with exits fixed at zero;
            ' the month and year worked out above play no part in this branch.
            Dtts = ICLSdevuelveDts.DevuelveDTS("sum(Quantity) as ENTRADAS,0 as SALIDAS", "orgProductKardex", "WHERE ProductID=" + sIdProducto + " AND " + CfiltroAlmacen, 0).Tables(0)
        End If

        ' An aggregate without GROUP BY returns a single row; SUM over no matching rows yields
        ' DBNull, which is treated as 0, and if no row comes back at all the result stays 0.
        For Each Registro In Dtts.Rows
            If IsDBNull(Registro.Item(0)) Then
                existp = 0
            Else
                existp = Registro.Item(0)
            End If
            If IsDBNull(Registro.Item(1)) Then
                existe = 0
            Else
                existe = Registro.Item(1)
            End If
            Existencia = existp - existe
        Next
        ExistenciasAdmin = Existencia
    End Function

    ''' <summary>
    ''' Same calculation as ExistenciasAdmin, but a nonzero iMesRef or iAnioRef replaces the server
    ''' month or year; for example iMesRef=5 with iAnioRef=0 sums CENTRADA06 and CSALIDAS06 on
    ''' AdminPAQ for the current server year.
    ''' </summary>
    Public Function ExistenciasAdmin2(ByRef SCIDPRODU01 As String, ByRef CfiltroAlmacen As String, Optional iMesRef As Integer = 0, Optional iAnioRef As Integer = 0) As Double

        'Según el sistema (AdminPAQ o Lorlerel) las vistas de entradas y salidas se llaman diferente y también sus nombres de campo
        If CfiltroAlmacen = "NULL" Or IsNothing(CfiltroAlmacen) = True Then
            CfiltroAlmacen = "0"
        End If

        Dim Feci As Date = ICLSLlenaControl.FechaServer
        Dim aniofecha As Integer
        ' Zero means "use the server date", and year and month fall back independently of each
        ' other.
        If iAnioRef = 0 Then
            aniofecha = Year(Feci)
        Else
            aniofecha = iAnioRef
        End If

        Dim mesfecha As Integer
        If iMesRef = 0 Then
            mesfecha = Month(Feci)
        Else
            mesfecha = iMesRef
        End If


        Dim VistaEntradaMes As String
        Dim VistaSalidaMes As String

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            If mesfecha < 9 Then
                VistaEntradaMes = "CENTRADA0" + Trim(mesfecha + 1)
                VistaSalidaMes = "CSALIDAS0" + Trim(mesfecha + 1)
            Else
                VistaEntradaMes = "CENTRADA" + Trim(mesfecha + 1)
                VistaSalidaMes = "CSALIDAS" + Trim(mesfecha + 1)
            End If
        Else
            VistaEntradaMes = "CENTRADASPERIODO" + Trim(mesfecha)
            VistaSalidaMes = "CSALIDASPERIODO" + Trim(mesfecha)
        End If

        Dim Dtts As DataTable
        Dim existp As Double
        Dim existe As Double
        Dim Existencia As Double
        Dim sIdProducto As String = IdProductoSql(SCIDPRODU01)

        If OdbConnection.sTipoSistema = "AdminPAQ" Then
            Dtts = ICLSdevuelveDts.DevuelveDTS("SUM(" + VistaEntradaMes + ") AS ENTRADAS,SUM(" + VistaSalidaMes + ") AS SALIDAS",
                        "MGW10031 M31 RIGHT JOIN MGW10030 M30 ON M31.CIDEJERC01=M30.CIDEJERC01",
                        "WHERE YEAR(M31.CFECINIP01)=" & aniofecha & " AND M30.CIDPRODU01=" + sIdProducto + " AND " + CfiltroAlmacen, 0).Tables(0)

        ElseIf OdbConnection.sTipoSistema = "LORLEREL I COMERCIAL" Then
            Dtts = ICLSdevuelveDts.DevuelveDTS("SUM(" + VistaEntradaMes + ") AS ENTRADAS,SUM(" + VistaSalidaMes + ") AS SALIDAS",
                        "admEjercicios M31 RIGHT JOIN admExistenciaCosto M30 ON M31.CIDEJERCICIO=M30.CIDEJERCICIO",
                        "WHERE YEAR(M31.CFECINIPERIODO1)=" & aniofecha & " AND M30.CIDPRODUCTO=" + sIdProducto + " AND " + CfiltroAlmacen, 1).Tables(0)
        Else
            Dtts = ICLSdevuelveDts.DevuelveDTS("sum(Quantity) as ENTRADAS,0 as SALIDAS", "orgProductKardex", "WHERE ProductID=" + sIdProducto + " AND " + CfiltroAlmacen, 0).Tables(0)
        End If

        For Each Registro In Dtts.Rows
            If IsDBNull(Registro.Item(0)) Then
                existp = 0
            Else
                existp = Registro.Item(0)
            End If
            If IsDBNull(Registro.Item(1)) Then
                existe = 0
            Else
                existe = Registro.Item(1)
            End If
            ' Existencia is overwritten for each row, so only the last row's difference is
            ' returned.
            Existencia = existp - existe
        Next
        ExistenciasAdmin2 = Existencia
    End Function

#End Region
End Class
