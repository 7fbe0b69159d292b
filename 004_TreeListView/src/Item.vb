' Represents a clickable row entry tied to a TreeListView and, optionally, to a parent Node. The
' owning view fills in Bounds through the Friend mBounds field. HitTest compares mouse positions
' against those bounds. Toggling Selected keeps the view's SelectedItems collection in step, so
' selection state lives both on the item and in the view.
Imports System.Windows.Forms
Imports System.Drawing

Public Class Item

#Region "Constructor(s)"

    Public Sub New(ByVal v As TreeListView, Optional ByVal o As Node = Nothing)
        mView = v
        mParentNode = o
    End Sub

#End Region

#Region "Property Accessors"

    ReadOnly Property View() As TreeListView
        Get
            Return mView
        End Get
    End Property
    Private mView As TreeListView

    ReadOnly Property ParentNode() As Node
        Get
            Return mParentNode
        End Get
    End Property
    Private mParentNode As Node

    Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            mText = Value
        End Set
    End Property
    Private mText As String

    Property Selected() As Boolean
        Get
            Return mSelected
        End Get
        Set(ByVal Value As Boolean)
            ' The change check keeps an item from being added to SelectedItems twice, or removed
            ' from it when it was never added.
            If mSelected <> Value Then
                mSelected = Value
                If mSelected Then
                    mView.SelectedItems.Add(Me)
                Else
                    mView.SelectedItems.Remove(Me)
                End If
            End If
        End Set
    End Property
    Private mSelected As Boolean = False

    ReadOnly Property Bounds() As Rectangle
        Get
            Return mBounds
        End Get
    End Property
    Friend mBounds As Rectangle

#End Region

#Region "Functions: HitTest"

    Protected Friend Sub HitTest(ByVal e As MouseEventArgs)
        ' Items with no node always react to clicks, as do items whose node has no parent.
        ' Otherwise an item reacts only when its node's parent is in the Expanded state.
        If mParentNode Is Nothing OrElse mParentNode.ParentNode Is Nothing OrElse mParentNode.ParentNode.State = Node.NodeStates.Expanded Then

            ' Both edges count as inside. With X 10 and Width 50, clicks at X 10 through 60 all
            ' hit.
            If e.X >= mBounds.X AndAlso e.X <= mBounds.X + mBounds.Width AndAlso e.Y >= mBounds.Y AndAlso _
                e.Y <= mBounds.Y + mBounds.Height Then

                ' MouseDown is raised before the toggle, so handlers still see the previous
                ' Selected value.
                OnMouseDown(Me, e)
                Selected = Not Selected
                mView.Invalidate()
            End If
        End If
    End Sub

#End Region

#Region "Events"

    Event MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
    Protected Friend Sub OnMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
        RaiseEvent MouseDown(sender, e)
    End Sub

#End Region

End Class
