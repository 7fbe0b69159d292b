Imports System.Collections.Generic

''' <summary>
''' A row of a TreeListView: its Items are the cells, one per column, and its Nodes the child
''' rows, shown only while this node is Expanded. Root nodes have no ParentNode.
''' </summary>
Public Class Node

    Public Enum NodeStates
        Collapsed
        Expanded
    End Enum

#Region "Constructor(s)"

    ''' <summary>
    ''' A node made with a parent joins that parent's Nodes.
    ''' </summary>
    Public Sub New(Optional ByVal parent As Node = Nothing)
        mParentNode = parent
        If parent IsNot Nothing Then
            parent.Nodes.Add(Me)
        End If
    End Sub

#End Region

#Region "Property Accessors"

    ReadOnly Property ParentNode() As Node
        Get
            Return mParentNode
        End Get
    End Property
    Private mParentNode As Node

    Property State() As NodeStates
        Get
            Return mState
        End Get
        Set(ByVal Value As NodeStates)
            mState = Value
        End Set
    End Property
    Private mState As NodeStates = NodeStates.Collapsed

    ReadOnly Property Nodes() As List(Of Node)
        Get
            Return mNodes
        End Get
    End Property
    Private mNodes As New List(Of Node)

    ReadOnly Property Items() As List(Of Item)
        Get
            Return mItems
        End Get
    End Property
    Private mItems As New List(Of Item)

    ''' <summary>
    ''' Depth in the tree: 0 for a root node.
    ''' </summary>
    ReadOnly Property Level() As Integer
        Get
            Dim n As Integer = 0, p As Node = mParentNode
            While p IsNot Nothing
                n += 1
                p = p.ParentNode
            End While
            Return n
        End Get
    End Property

#End Region

End Class
