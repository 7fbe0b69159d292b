' Writes commercial documents directly into SQL Server tables through the shared connection from
' OdbConnection and computes product costs from past document items. A caller fills lists of
' tDocumento and tMovimiento and passes them to fAltaDoctoPROParcialTara. That method takes the
' next IDs inside one transaction, turns each structure into a name/value dictionary by
' reflection, and lets InsertaPRO write only the values whose names match a real column.
' GetProductCost reads through ClsFuncionesTK.ConsultaParametros instead of the shared connection.
Imports SDK_XEngine
Imports System.Data.OleDb
Public Class SDK_PRO
    Shared xenginelibMain As New XEngineLib.clsMain
    Shared sdk As New SDK_XEngine.clsMain

    Public Sub New()
    End Sub

    Public Sub ConnectToDatabase(ruta As String)
        Try

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error de conexion del SDK")
        End Try

    End Sub

    Public Sub DisconnectToDatabase()
    End Sub

    ''' <summary>Registro de documento (Tabla MTDOC).</summary>
    Structure tDocumento
        ''' <summary>Clave del módulo al que pertenece el documento.
        ''' </summary>
        Dim ModuleID As Short
        ''' <summary>Guarda el id del cliente o proveedor
        ''' </summary>
        Dim DocRecipientID As Integer
        ''' <summary>
        ''' Field names act as column names, because Campos maps each field to the docDocument
        ''' column of the same name. A renamed field silently drops out of the INSERT.
        ''' </summary>
        Dim DocumentTypeID As Integer
        Dim OwnedBusinessEntityID As Integer
        Dim BusinessEntityID As Integer
        Dim Title As String
        Dim LanguageID As Integer
        Dim CurrencyID As Integer
        Dim Rate As Double
        Dim SubTotal As Double
        Dim Total As Double
        Dim TotalTax As Double
        Dim TotalLetter As String
        Dim Balance As Double
        Dim PaymentTermID As Integer
        Dim FolioPrefix As String
        Dim Folio As String
        Dim SalesRepContactID As Integer
        Dim DiscountGlobalPerc As Single
        Dim TotalDiscount As Double
        Dim StatusDeliveryID As Short
        Dim DepotID As Integer
        Dim DepotIDFrom As Integer
        Dim TotalCost As Double
        Dim CreatedBy As Integer
        Dim MustBeSynchronized As Boolean
    End Structure

    ''' <summary>Registro de movimientos de documentos (Tabla MVIEN).
    ''' </summary>
    Structure tMovimiento
        ''' <summary>
        ''' Same name-to-column mapping for docDocumentItem. DocumentItemID, DocumentID,
        ''' DocumentTypeID, ModuleID, OwnedBusinessEntityID and partida are added by
        ''' fAltaDoctoPROParcialTara.
        ''' </summary>
        Dim ProductID As Integer
        Dim Description As String
        Dim Quantity As Double
        Dim TaxTypeID As Short
        Dim TaxPerc As Decimal
        Dim UnitPrice As Double
        Dim Total As Double
        Dim MustBeDelivered As Boolean
        Dim CostPrice As Double
        Dim ApplyGlobalDiscount As Boolean
        Dim ProductKey As String
        Dim DeductiblePerc As Decimal
        Dim IsBusinessOperation As Boolean
        Dim Unit As String
    End Structure

    ''' <summary>
    ''' Costo de un producto: promedio de los costos unitarios (CostPrice) de sus partidas en
    ''' documentos no cancelados, ponderado por cantidad; sin partidas con costo, el CostPrice de
    ''' orgProduct; 0 si el producto no existe.
    ''' </summary>
    Public Shared Function GetProductCost(ByVal productId As Integer) As Double
        ' Quantity-weighted average cost over items of non-cancelled documents that have positive
        ' cost and quantity. For example, 2 units at 10 and 3 at 20 give (20 + 60) / 5 = 16.
        Dim dt As DataTable = ClsFuncionesTK.ConsultaParametros("SELECT SUM(di.CostPrice * di.Quantity), SUM(di.Quantity) FROM docDocumentItem di " &
                                          "INNER JOIN docDocument d ON d.DocumentID = di.DocumentID " &
                                          "WHERE di.ProductID = @p0 AND di.CostPrice > 0 AND di.Quantity > 0 AND d.CancelledOn IS NULL", productId)
        ' SUM over no rows yields one row of NULLs, so the DBNull check on the quantity sum
        ' decides the fallback. Requiring it to be above 0 avoids dividing by zero.
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(1)) AndAlso CDbl(dt.Rows(0)(1)) > 0 Then
            Return CDbl(dt.Rows(0)(0)) / CDbl(dt.Rows(0)(1))
        End If
        dt = ClsFuncionesTK.ConsultaParametros("SELECT CostPrice FROM orgProduct WHERE ProductID = @p0", productId)
        If dt.Rows.Count > 0 AndAlso Not IsDBNull(dt.Rows(0)(0)) Then Return CDbl(dt.Rows(0)(0))
        ' Reached when the product row is missing or its CostPrice is NULL.
        Return 0
    End Function

    ''' <summary>
    ''' Da de alta el último documento de DataDocto (docDocument) con todos los movimientos de
    ''' DataMovto (docDocumentItem, numerados en partida) en una transacción. Cada campo de las
    ''' estructuras va a la columna de su nombre cuando la tabla la tiene. Devuelve el DocumentID
    ''' (0 si falla) y vacía las dos listas, para que el siguiente documento no repita partidas.
    ''' </summary>
    Public Shared Function fAltaDoctoPROParcialTara(ByVal DataDocto As List(Of tDocumento), ByVal DataMovto As List(Of tMovimiento)) As Integer
        ' Only the last element of DataDocto is inserted. Earlier elements are ignored but are
        ' still cleared on success.
        If DataDocto Is Nothing OrElse DataDocto.Count = 0 Then Return 0
        Dim docto As tDocumento = DataDocto(DataDocto.Count - 1)
        Dim con As SqlClient.SqlConnection = OdbConnection.getConnectionSQL
        ' The connection is closed in Finally only if it was opened here, so a connection the
        ' caller left open stays open.
        Dim abrio As Boolean = con.State = ConnectionState.Closed
        If abrio Then con.Open()
        ' BeginTransaction sits outside the Try, so a failure to open or begin propagates to the
        ' caller without a message box or a return of 0.
        Dim tran As SqlClient.SqlTransaction = con.BeginTransaction
        Try
            ' Reading MAX inside the transaction keeps the ID lookup and the inserts in one unit.
            ' An empty table gives 1.
            Dim idDocto As Integer = SiguienteId(tran, "docDocument", "DocumentID")
            Dim datos As Dictionary(Of String, Object) = Campos(docto)
            ' Set after Campos, so these values override any structure field with the same name.
            datos("DocumentID") = idDocto
            datos("DateDocument") = Date.Now
            InsertaPRO(tran, "docDocument", datos)

            ' Item IDs start at MAX + 1 and increase by one. With a maximum of 40 and three
            ' movements, the IDs are 41, 42 and 43 with partida 1, 2 and 3.
            Dim idPartida As Integer = SiguienteId(tran, "docDocumentItem", "DocumentItemID")
            Dim iPartida As Integer = 0
            If DataMovto IsNot Nothing Then
                For Each mov As tMovimiento In DataMovto
                    iPartida += 1
                    datos = Campos(mov)
                    datos("DocumentItemID") = idPartida + iPartida - 1
                    datos("DocumentID") = idDocto
                    datos("DocumentTypeID") = docto.DocumentTypeID
                    datos("ModuleID") = docto.ModuleID
                    datos("OwnedBusinessEntityID") = docto.OwnedBusinessEntityID
                    datos("partida") = iPartida
                    InsertaPRO(tran, "docDocumentItem", datos)
                Next
            End If
            ' The lists are cleared only after the commit. After a failure they keep their
            ' contents, so the same call can be repeated.
            tran.Commit()
            DataDocto.Clear()
            If DataMovto IsNot Nothing Then DataMovto.Clear()
            Return idDocto
        Catch ex As Exception
            ' The rollback removes the header and all items together. The caller only sees 0.
            tran.Rollback()
            MessageBox.Show(ex.Message, "Error del SDK")
            Return 0
        Finally
            If abrio Then con.Close()
        End Try
    End Function

    ''' <summary>
    ''' A boxed structure is read through GetFields, which returns its public fields (Dim fields in
    ''' a Structure are public). The dictionary ignores case, so "partida" matches a column named
    ''' "Partida".
    ''' </summary>
    Private Shared Function Campos(ByVal registro As Object) As Dictionary(Of String, Object)
        Dim datos As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
        For Each campo As Reflection.FieldInfo In registro.GetType.GetFields
            datos(campo.Name) = campo.GetValue(registro)
        Next
        Return datos
    End Function

    Private Shared Function SiguienteId(ByVal tran As SqlClient.SqlTransaction, ByVal tabla As String, ByVal columna As String) As Integer
        Using cmd As New SqlClient.SqlCommand("SELECT MAX(" & columna & ") FROM " & tabla, tran.Connection, tran)
            Dim valor As Object = cmd.ExecuteScalar
            ' A NULL MAX (empty table) becomes 0, so the first ID is 1.
            Return If(valor Is Nothing OrElse IsDBNull(valor), 0, CInt(valor)) + 1
        End Using
    End Function

    ''' <summary>Inserta los valores cuyas columnas tiene la tabla; los demás se omiten.</summary>
    Private Shared Sub InsertaPRO(ByVal tran As SqlClient.SqlTransaction, ByVal tabla As String, ByVal datos As Dictionary(Of String, Object))
        Dim columnas As New List(Of String)
        ' WHERE 1=0 returns no rows but still exposes the table's column names. Dictionary keys
        ' that are not columns are left out.
        Using cmd As New SqlClient.SqlCommand("SELECT * FROM " & tabla & " WHERE 1=0", tran.Connection, tran)
            Using lector As SqlClient.SqlDataReader = cmd.ExecuteReader
                For i As Integer = 0 To lector.FieldCount - 1
                    If datos.ContainsKey(lector.GetName(i)) Then columnas.Add(lector.GetName(i))
                Next
            End Using
        End Using
        Using cmd As New SqlClient.SqlCommand("", tran.Connection, tran)
            Dim valores As New List(Of String)
            For i As Integer = 0 To columnas.Count - 1
                valores.Add("@p" & i)
                ' A Nothing value is sent as DBNull.Value, because a parameter whose Value is
                ' Nothing counts as not supplied and the command would fail.
                cmd.Parameters.AddWithValue("@p" & i, If(datos(columnas(i)), DBNull.Value))
            Next
            cmd.CommandText = "INSERT INTO " & tabla & " (" & String.Join(", ", columnas) & ") VALUES (" & String.Join(", ", valores) & ")"
            cmd.ExecuteNonQuery()
        End Using
    End Sub


End Class
