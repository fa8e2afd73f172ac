Imports Infragistics.Win.UltraWinTree

''' <summary>
''' Tree node in the style of the Outlook folder list: a folder with unread items shows their
''' count after its name, e.g. "Inbox (3)"; with none it shows the name alone.
''' </summary>
Public Class OutlookStyleTreeNode
    Inherits UltraTreeNode

    Private _name As String = Nothing
    Private _unreadCount As Integer = 0
    Private _unreadSize As Size = Size.Empty

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal key As String)
        MyBase.New(key)
    End Sub

    Public Sub New(ByVal key As String, ByVal text As String)
        MyBase.New(key, text)
    End Sub

    Public Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context)
    End Sub

    Protected Overrides Sub OnDispose()
        MyBase.OnDispose()
    End Sub

    Public Property UnreadCount() As Integer
        Get
            Return _unreadCount
        End Get
        Set(ByVal Value As Integer)
            ' The folder's own name is the text it had before its first count.
            If _name Is Nothing Then _name = Text
            _unreadCount = Value
            If Value > 0 Then
                Text = String.Format("{0} ({1})", _name, Value)
            Else
                Text = _name
            End If
        End Set
    End Property

    ''' <summary>
    ''' The room kept for the count at the right of the node.
    ''' </summary>
    Public Property UnreadSize() As Size
        Get
            Return _unreadSize
        End Get
        Set(ByVal Value As Size)
            _unreadSize = Value
        End Set
    End Property
End Class
