' Keeps an ordered list of Column objects and turns their edits into one Changed event. Add
' subscribes to the column's Changed event and then raises Changed itself. Remove unsubscribes and
' raises it as well. A listener such as View therefore hears about both list changes and text or
' width edits of member columns. The two string overloads build a column, add it, and return the
' column instead of its index.
Imports System.Collections
Imports System.Drawing

<Serializable()> Public Class ColumnCollection
    Inherits System.Collections.CollectionBase

#Region "Property Accessors"

    Default Public Property Item(ByVal index As Integer) As Column
        Get
            Return CType(Me.List.Item(index), Column)
        End Get
        Set(ByVal Value As Column)
            Me.List.Item(index) = Value
        End Set
    End Property

    Public Overloads Function Add(ByVal value As Column) As Integer
        Dim index As Integer = Me.List.Add(value)
        ' The collection's own OnChanged is the handler, so a forwarded event carries the column
        ' as sender, while list changes carry the collection.
        AddHandler value.Changed, New Column.ChangedEventHandler(AddressOf OnChanged)
        OnChanged(Me, New EventArgs)
        Return index
    End Function

    ''' <summary>
    ''' Assigning Text before Add means the column's Changed event fires while nobody listens yet,
    ''' so only the Add notification goes out.
    ''' </summary>
    Public Overloads Function Add(ByVal text As String) As Column
        Dim col As New Column
        col.Text = text
        Me.Add(col)
        Return col
    End Function
    Public Overloads Function Add(ByVal text As String, ByVal width As Integer) As Column
        Dim col As New Column
        col.Text = text
        col.Width = width
        Me.Add(col)
        Return col
    End Function

    Public Function IndexOf(ByVal value As Column) As Integer
        Return Me.List.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As Column)
        Me.List.Insert(index, value)
        OnChanged(Me, New EventArgs)
    End Sub

    Public Sub Remove(ByVal value As Column)
        Me.List.Remove(value)
        RemoveHandler value.Changed, New Column.ChangedEventHandler(AddressOf OnChanged)
        OnChanged(Me, New EventArgs)
    End Sub

    Public Function Contains(ByVal value As Column) As Boolean
        Return Me.List.Contains(value)
    End Function

#End Region

#Region "Event: Changed"

    Event Changed(ByVal sender As Object, ByVal e As EventArgs)
    Protected Friend Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Changed(sender, e)
    End Sub

#End Region

End Class
