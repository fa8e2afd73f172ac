''' <summary>
''' Typed list of the open toasts, after the pattern of the service's StringCollection, with a
''' synchronized wrapper that locks the wrapped list's SyncRoot.
''' </summary>
Public Class ToastCollection

    ''' <summary>
    ''' The untyped ArrayList holds the toasts, and the members below give callers typed access to
    ''' it.
    ''' </summary>
    Private _list As New ArrayList

    Public Overridable ReadOnly Property Count() As Integer
        Get
            Return _list.Count
        End Get
    End Property

    Default Public Overridable ReadOnly Property Item(ByVal index As Integer) As Toast
        Get
            ' The cast cannot fail for items that went in through Add, which accepts only Toast.
            ' An index that is out of range throws from the ArrayList.
            Return DirectCast(_list(index), Toast)
        End Get
    End Property

    Public Overridable ReadOnly Property SyncRoot() As Object
        Get
            Return _list.SyncRoot
        End Get
    End Property

    Public Overridable Function Add(ByVal value As Toast) As Integer
        ' Returns the index the toast was stored at. No duplicate check is made, so the same toast
        ' can be added twice.
        Return _list.Add(value)
    End Function

    Public Overridable Function Contains(ByVal value As Toast) As Boolean
        Return _list.Contains(value)
    End Function

    Public Overridable Sub Remove(ByVal value As Toast)
        ' Only the first matching entry is removed. A toast that is not in the list is ignored
        ' without error.
        _list.Remove(value)
    End Sub

    Public Shared Function Synchronized(ByVal collection As ToastCollection) As ToastCollection
        If collection Is Nothing Then
            Throw New ArgumentNullException("collection")
        End If
        ' The wrapper inherits its own _list but never uses it. Every override forwards to the
        ' wrapped collection instead.
        Return New SyncList(collection)
    End Function

    Private NotInheritable Class SyncList
        Inherits ToastCollection

        Private _collection As ToastCollection
        Private _root As Object

        Friend Sub New(ByVal collection As ToastCollection)
            _collection = collection
            ' The root is read once from the wrapped collection. Wrapping a collection that is
            ' already synchronized therefore reuses the same lock object.
            _root = collection.SyncRoot
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                SyncLock _root
                    Return _collection.Count
                End SyncLock
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal index As Integer) As Toast
            Get
                SyncLock _root
                    Return _collection(index)
                End SyncLock
            End Get
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                ' Callers can lock this shared root themselves to keep several calls atomic, such
                ' as reading Count and then Item.
                Return _root
            End Get
        End Property

        Public Overrides Function Add(ByVal value As Toast) As Integer
            SyncLock _root
                Return _collection.Add(value)
            End SyncLock
        End Function

        Public Overrides Function Contains(ByVal value As Toast) As Boolean
            SyncLock _root
                Return _collection.Contains(value)
            End SyncLock
        End Function

        Public Overrides Sub Remove(ByVal value As Toast)
            SyncLock _root
                _collection.Remove(value)
            End SyncLock
        End Sub
    End Class
End Class
