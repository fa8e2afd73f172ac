''' <summary>
''' Typed list of ShipmentKey, after the pattern of the service's StringCollection: Overridable
''' members over an inner list, and a synchronized wrapper that locks the wrapped list's SyncRoot.
''' </summary>
<Serializable()> Public Class ShipmentKeyCollection
    Implements IEnumerable

    ''' <summary>
    ''' Untyped storage; values only enter through members typed as ShipmentKey, which is what keeps
    ''' the DirectCast reads valid.
    ''' </summary>
    Private _list As ArrayList

    Public Sub New()
        _list = New ArrayList
    End Sub

    ''' <summary>
    ''' ArrayList copies the array's elements, so later changes to the array's slots don't reach the
    ''' collection.
    ''' </summary>
    Public Sub New(ByVal array() As ShipmentKey)
        If array Is Nothing Then
            Throw New ArgumentNullException("array")
        End If
        _list = New ArrayList(array)
    End Sub

    Public Overridable ReadOnly Property Count() As Integer
        Get
            Return _list.Count
        End Get
    End Property

    ''' <summary>
    ''' An index outside 0 to Count - 1 throws from the inner ArrayList on both get and set.
    ''' </summary>
    Default Public Overridable Property Item(ByVal index As Integer) As ShipmentKey
        Get
            Return DirectCast(_list(index), ShipmentKey)
        End Get
        Set(ByVal value As ShipmentKey)
            _list(index) = value
        End Set
    End Property

    ''' <summary>
    ''' The inner list's lock object; a Synchronized wrapper locks on this, so code locking it
    ''' directly shares the wrapper's lock.
    ''' </summary>
    Public Overridable ReadOnly Property SyncRoot() As Object
        Get
            Return _list.SyncRoot
        End Get
    End Property

    Public Overridable Function Add(ByVal value As ShipmentKey) As Integer
        ' Duplicates are allowed; the result is the position at which the key was added.
        Return _list.Add(value)
    End Function

    Public Overridable Sub AddRange(ByVal collection As ShipmentKeyCollection)
        If collection Is Nothing Then
            Throw New ArgumentNullException("collection")
        End If
        ' The source is copied first, so adding a collection to itself is safe.
        _list.AddRange(collection.ToArray())
    End Sub

    Public Overridable Sub Clear()
        _list.Clear()
    End Sub

    Public Overridable Function Contains(ByVal value As ShipmentKey) As Boolean
        ' Goes through IndexOf, so Nothing is never reported as contained.
        Return IndexOf(value) > -1
    End Function

    ''' <summary>
    ''' Keys are compared with ShipmentKey.Equals (store name and shipment ID ignore case).
    ''' </summary>
    Public Overridable Function IndexOf(ByVal value As ShipmentKey) As Integer
        For i As Integer = 0 To _list.Count - 1
            ' Equals is called on the argument, so a Nothing argument never matches and the search
            ' ends at -1.
            If Not value Is Nothing AndAlso value.Equals(DirectCast(_list(i), ShipmentKey)) Then
                Return i
            End If
        Next
        Return -1
    End Function

    Public Overridable Sub Remove(ByVal value As ShipmentKey)
        Dim index As Integer = IndexOf(value)
        If index > -1 Then
            ' Only the first equal key is removed; any later duplicates stay.
            _list.RemoveAt(index)
        End If
    End Sub

    Public Overridable Function ToArray() As ShipmentKey()
        ' Returns a new array on every call, so callers may change it without touching the
        ' collection.
        Return DirectCast(_list.ToArray(GetType(ShipmentKey)), ShipmentKey())
    End Function

    ''' <summary>
    ''' The first max keys (all of them when there are fewer).
    ''' </summary>
    Public Overridable Function ToArray(ByVal max As Integer) As ShipmentKey()
        Dim all() As ShipmentKey = ToArray()
        ' A negative max means no limit. With 5 keys, max 5 or 7 returns all 5; max 3 builds
        ' result(2), three slots, and copies the first three; max 0 builds result(-1), an empty
        ' array.
        If max < 0 OrElse max >= all.Length Then
            Return all
        End If
        Dim result(max - 1) As ShipmentKey
        System.Array.Copy(all, result, max)
        Return result
    End Function

    Public Overridable Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        ' Enumerates a snapshot, so the collection can be changed inside a For Each over it
        ' without breaking the loop.
        Return ToArray().GetEnumerator()
    End Function

    ''' <summary>
    ''' Two collections are equal when they hold equal keys in the same order.
    ''' </summary>
    Public Overrides Function Equals(ByVal obj As Object) As Boolean
        ' Nothing and other types fail this test and are never equal.
        If Not TypeOf obj Is ShipmentKeyCollection Then
            Return False
        End If
        Dim other() As ShipmentKey = DirectCast(obj, ShipmentKeyCollection).ToArray()
        Dim mine() As ShipmentKey = ToArray()
        If other.Length <> mine.Length Then
            Return False
        End If
        For i As Integer = 0 To mine.Length - 1
            If Not mine(i).Equals(other(i)) Then
                Return False
            End If
        Next
        Return True
    End Function

    Public Overrides Function GetHashCode() As Integer
        ' Equal collections always have the same Count, so this hash agrees with Equals, though
        ' all collections of one length share a hash.
        Return Count
    End Function

    Public Shared Function Synchronized(ByVal collection As ShipmentKeyCollection) As ShipmentKeyCollection
        If collection Is Nothing Then
            Throw New ArgumentNullException("collection")
        End If
        ' The wrapper forwards to the given collection rather than copying it, so changes through
        ' either are seen by both.
        Return New SyncList(collection)
    End Function

    <Serializable()> Private NotInheritable Class SyncList
        Inherits ShipmentKeyCollection

        Private _collection As ShipmentKeyCollection
        ''' <summary>
        ''' Taken once at construction, so every wrapped member locks the same object the wrapped
        ''' list exposes.
        ''' </summary>
        Private _root As Object

        Friend Sub New(ByVal collection As ShipmentKeyCollection)
            _collection = collection
            _root = collection.SyncRoot
        End Sub

        Public Overrides ReadOnly Property Count() As Integer
            Get
                SyncLock _root
                    Return _collection.Count
                End SyncLock
            End Get
        End Property

        Default Public Overrides Property Item(ByVal index As Integer) As ShipmentKey
            Get
                SyncLock _root
                    Return _collection(index)
                End SyncLock
            End Get
            Set(ByVal value As ShipmentKey)
                SyncLock _root
                    _collection(index) = value
                End SyncLock
            End Set
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _root
            End Get
        End Property

        Public Overrides Function Add(ByVal value As ShipmentKey) As Integer
            SyncLock _root
                Return _collection.Add(value)
            End SyncLock
        End Function

        Public Overrides Sub AddRange(ByVal collection As ShipmentKeyCollection)
            SyncLock _root
                ' Monitor locks are re-entrant, so the wrapped collection's own nested calls
                ' inside this lock don't block.
                _collection.AddRange(collection)
            End SyncLock
        End Sub

        Public Overrides Sub Clear()
            SyncLock _root
                _collection.Clear()
            End SyncLock
        End Sub

        Public Overrides Function Contains(ByVal value As ShipmentKey) As Boolean
            SyncLock _root
                Return _collection.Contains(value)
            End SyncLock
        End Function

        Public Overrides Function IndexOf(ByVal value As ShipmentKey) As Integer
            SyncLock _root
                Return _collection.IndexOf(value)
            End SyncLock
        End Function

        Public Overrides Sub Remove(ByVal value As ShipmentKey)
            SyncLock _root
                _collection.Remove(value)
            End SyncLock
        End Sub

        Public Overrides Function ToArray() As ShipmentKey()
            SyncLock _root
                Return _collection.ToArray()
            End SyncLock
        End Function

        Public Overrides Function ToArray(ByVal max As Integer) As ShipmentKey()
            SyncLock _root
                Return _collection.ToArray(max)
            End SyncLock
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            SyncLock _root
                ' The lock covers only taking the snapshot; the loop that follows runs without it,
                ' on the copied array.
                Return _collection.GetEnumerator()
            End SyncLock
        End Function
    End Class
End Class
