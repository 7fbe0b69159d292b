Imports SDK_XEngine
Imports System.Data.OleDb
Public Class SDK_PRO
    ''' <summary>
    ''' Both SDK objects are Shared, so they are created once and used by every SDK_PRO instance.
    ''' </summary>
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
        ''' tDocumento is a Structure, so assigning it or passing it ByVal copies all fields.
        ''' Changes made to a copy do not reach the stored record. Its String fields start as
        ''' Nothing.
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
        ''' tMovimiento is also a Structure and is copied the same way. TaxPerc and DeductiblePerc
        ''' are Decimal, while the amount fields are Double.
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

End Class
