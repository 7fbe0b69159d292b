' Fills a shared list with one text entry per variant of a parent product, each entry being the
' product code followed by its readable characteristic values. The lookup runs against one of two
' database schemas, chosen by OdbConnection.sTipoSistema. Results are appended to
' OdbConnection.lstCaracteristicas, which this code only adds to and never clears.
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.Serialization.Formatters.Binary
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Converters

Imports System.Web.Script.Serialization
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports System.Data.Sql
Imports ExpandableGridView.Extentions
Imports System.Net.Http
Imports System.Math
Imports Microsoft.ReportingServices.RdlExpressions.ExpressionHostObjectModel

Partial Public Class FrmAmp01
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Queries the variants under parent iIdProdu and code sCodPad, then appends one comma-joined
    ''' entry per variant to OdbConnection.lstCaracteristicas; any error is shown to the user
    ''' instead of being raised.
    ''' </summary>
    Private Sub llenarLista(iIdProdu As String, sCodPad As String, dCantExpl As Double)
Try
            ' Reparsing as Long rejects non-integer input before it is concatenated unquoted into
            ' the SQL, and it normalizes the text, e.g. "007" becomes "7"; a bad value throws and
            ' lands in the Catch.
            iIdProdu = Long.Parse(iIdProdu, Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
            Dim dtCaract As DataTable
            Dim dvTemp As String
            If OdbConnection.sTipoSistema = "AdminPAQ" Then
                ' Each row holds three characteristic values plus a last column: cantidad minus
                ' the units already captured on type-33 movements whose owner movement carries the
                ' order number in txtOrdProd.Text. Single quotes are doubled before text is
                ' embedded.
                dtCaract = iclsDevuelveDts.DevuelveDTS("CA1.CVALORCA01,CA2.CVALORCA01,CA3.CVALORCA01,cantidad-sum(M10.CUNIDADESCAPTURADAS", "mgw10004 M06 inner join tblEstrucCaracteristicas EC on (M06.CIDVALOR01=EC.idcaract01 and M06.CIDVALOR02=EC.idcaract02 and M06.CIDVALOR03=EC.idcaract03) inner join MGW10010 M10 on M06.CIDPRODU01=M10.CIDPRODU01 inner join MGW10010 M102 on M10.cmovtooc01=M102.CIDMOVIM01 inner join MGW10022 CA1 on EC.idcaract01=CA1.CIDVALOR01 inner join MGW10022 CA2 on EC.idcaract02=CA2.CIDVALOR01 inner join MGW10022 CA3 on EC.idcaract03=CA3.CIDVALOR01", "where CIDPRODUCTOPADRE=" & iIdProdu & " and idcodpad='" & Replace(sCodPad, "'", "''") & "' and M10.CIDDOCUM02=33 and M102.ctextoex01='" & Replace(txtOrdProd.Text, "'", "''") & "' group by M06.CIDPRODU01,cantidad,CA1.CVALORCA01, CA2.CVALORCA01,CA3.CVALORCA01", Convert.ToByte(enuOrigenData.SQLSERVER)).Tables(0)
            Else
                ' Gives the same result for the newer schema, but the subtraction uses a
                ' correlated subquery that counts a missing sum as 0.
                dtCaract = iclsDevuelveDts.DevuelveDTS("CA1.CVALORCARACTERISTICA,CA2.CVALORCARACTERISTICA,CA3.CVALORCARACTERISTICA,cantidad-(select case when sum(M10.CUNIDADESCAPTURADAS) is null then 0 else sum(M10.CUNIDADESCAPTURADAS) end from admMovimientos M10 inner join admMovimientos M102 on M10.CIDMOVTOOWNER=M102.CIDMOVIMIENTO where M10.CIDPRODUCTO=M06.CIDPRODUCTO and M10.CIDDOCUMENTODE=33 and M102.CTEXTOEXTRA1='" & Replace(txtOrdProd.Text, "'", "''") & "')", "admProductosDetalles M06 inner join tblEstrucCaracteristicas EC on (M06.CIDVALORCARACTERISTICA1=EC.idcaract01 and M06.CIDVALORCARACTERISTICA2=EC.idcaract02 and M06.CIDVALORCARACTERISTICA3=EC.idcaract03) inner join admMovimientos M10 on M06.CIDPRODUCTO=M10.CIDPRODUCTO inner join admMovimientos M102 on M10.CIDMOVTOOWNER=M102.CIDMOVIMIENTO inner join admCaracteristicasValores CA1 on EC.idcaract01=CA1.CIDVALORCARACTERISTICA inner join admCaracteristicasValores CA2 on EC.idcaract02=CA2.CIDVALORCARACTERISTICA inner join admCaracteristicasValores CA3 on EC.idcaract03=CA3.CIDVALORCARACTERISTICA", "where CIDPRODUCTOPADRE=" & iIdProdu & " and idcodpad='" & Replace(sCodPad, "'", "''") & "' group by M06.CIDPRODUCTO,cantidad,CA1.CVALORCARACTERISTICA, CA2.CVALORCARACTERISTICA,CA3.CVALORCARACTERISTICA", Convert.ToByte(enuOrigenData.SQLSERVER)).Tables(0)
            End If
 
            ' Looks up the parent product's code, which becomes the first field of every entry.
            dvTemp = iclsDevuelveDts.DevuelveValor(IIf(OdbConnection.sTipoSistema = "AdminPAQ", "ccodigop01", "ccodigoproducto"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "mgw10005", "admproductos"), IIf(OdbConnection.sTipoSistema = "AdminPAQ", "where cidprodu01=", "where cidproducto=") & iIdProdu, "S")

            For ix1 = 0 To dtCaract.Rows.Count - 1
                Dim sCaract As String = dvTemp & ","
                ' Stops before the last column, so the remaining-quantity value is never put into
                ' the entry.
                For ix2 = 0 To dtCaract.Columns.Count - 2
                    ' Values of (Ninguno) are skipped; e.g. code P01 with Rojo, (Ninguno), M gives
                    ' P01,Rojo,M.
                    If dtCaract.AsEnumerable()(ix1)(ix2).ToString().Trim() <> "(Ninguno)" Then sCaract = sCaract & dtCaract.AsEnumerable()(ix1)(ix2) & ","
                Next

                ' Drops the trailing comma; the string always has at least one, from the product
                ' code.
                sCaract = sCaract.Substring(0, sCaract.Length - 1)
                OdbConnection.lstCaracteristicas.Add(sCaract)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
