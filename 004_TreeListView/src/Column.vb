' Holds one column's header text and width, defaulting to "Column" and 100. Each setter raises
' Changed only when the value really differs. A containing ColumnCollection forwards that event,
' so text or width edits reach the view. ColumnTypeConverter governs how the designer writes a
' Column into code.
Imports System.ComponentModel

<Serializable(), TypeConverter(GetType(ColumnTypeConverter))> _
Public Class Column

#Region "Property Accessors"

    Property Text() As String
        Get
            Return mText
        End Get
        Set(ByVal Value As String)
            If mText <> Value Then
                mText = Value
                OnChanged(Me, New EventArgs)
            End If
        End Set
    End Property
    Private mText As String = "Column"

    Property Width() As Integer
        Get
            Return mWidth
        End Get
        Set(ByVal Value As Integer)
            If mWidth <> Value Then
                mWidth = Value
                OnChanged(Me, New EventArgs)
            End If
        End Set
    End Property
    Private mWidth As Integer = 100

#End Region

#Region "Event: Changed"

    Event Changed(ByVal sender As Object, ByVal e As EventArgs)
    ''' <summary>
    ''' The sender is passed through unchanged, so forwarding handlers can still tell which column
    ''' changed.
    ''' </summary>
    Protected Friend Sub OnChanged(ByVal sender As Object, ByVal e As EventArgs)
        RaiseEvent Changed(sender, e)
    End Sub

#End Region

End Class
