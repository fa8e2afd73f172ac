' Stores strings in a growable array of which only the first Count slots are in use, and offers
' list operations over that live range: add, insert, remove, search, sort, reverse and copy. Calls
' that change the contents bump a version number, which the nested enumerator compares on each
' step, so enumerating while the list changes throws instead of returning stale data. Three
' private subclasses wrap an existing instance and override its members to act on it: one refuses
' all changes, one takes the wrapped list's SyncRoot lock around each call, and one rejects values
' already present. The shared ReadOnly, Synchronized and Unique functions build these wrappers,
' which hold a reference to the wrapped list rather than a copy of it.
<Serializable()> _
Partial Public Class StringCollection
    Implements IStringList, System.Collections.IList, ICloneable

#Region " Member Variables "

    ''' <summary>
    ''' Starting slot count for a new list, and the size a list returns to when Capacity is set to
    ''' zero.
    ''' </summary>
    Private Const DefaultCapacity As Integer = 17
    ''' <summary>
    ''' Growth size EnsureCapacity uses when the current array is empty; it starts equal to the
    ''' constant, and nothing shown here changes it.
    ''' </summary>
    Private Shared _defaultCapacity As Integer = DefaultCapacity

    ''' <summary>
    ''' Backing store; slots from _count onward are left holding Nothing, and the array may be
    ''' longer than Count to leave room for growth.
    ''' </summary>
    Private _array As String() = Nothing
    ''' <summary>
    ''' Number of slots in use; indexes 0 to _count - 1 are the elements.
    ''' </summary>
    Private _count As Integer = 0
    ''' <summary>
    ''' Incremented by each change to the contents, so live enumerators can detect that the list
    ''' changed under them.
    ''' </summary>
    Private _version As Integer = 0

#End Region

#Region " Constructor Methods "

    ''' <summary>
    ''' Leaves _array as Nothing and allocates nothing; the nested wrapper classes call this because
    ''' they keep no storage of their own and override the members to act on the list they wrap.
    ''' </summary>
    Private Sub New(ByVal tag As Tag)
    End Sub

    Public Sub New()
        _array = New String(StringCollection.DefaultCapacity - 1) {}
    End Sub

    ''' <summary>
    ''' Rejects a negative capacity before it is used to size the array below.
    ''' </summary>
    Public Sub New(ByVal capacity As Integer)
        If (capacity < 0) Then
            Throw New ArgumentOutOfRangeException( _
              "capacity", capacity, "Argument cannot be negative.")
        End If

        _array = New String(capacity) {}
    End Sub

    ''' <summary>
    ''' Sizes the new array from the source's Count, then copies through AddRange, which reads the
    ''' source via InnerArray and Count, so a wrapper returned by ReadOnly, Synchronized or Unique
    ''' also works as the source.
    ''' </summary>
    Public Sub New(ByVal collection As StringCollection)
        If (collection Is Nothing) Then
            Throw New ArgumentNullException("collection")
        End If

        _array = New String(collection.Count) {}

        AddRange(collection)
    End Sub

    ''' <summary>
    ''' Copies the given strings, so later writes to the caller's array do not show in the list.
    ''' </summary>
    Public Sub New(ByVal array As String())
        If (array Is Nothing) Then
            Throw New ArgumentNullException("array")
        End If

        _array = New String(array.Length) {}

        AddRange(array)
    End Sub

#End Region

#Region " ICollection Methods & Properties "

    ''' <summary>
    ''' Exposes the raw backing array to AddRange on another instance; wrappers override it to hand
    ''' back the wrapped list's array. Only the first Count slots are meaningful to a reader.
    ''' </summary>
    Protected Overridable Function InnerArray() As String()
        Return _array
    End Function

    ''' <summary>
    ''' Reports the backing array's length, not the element count. Setting it reallocates and copies
    ''' the live elements; setting the current length does nothing.
    ''' </summary>
    Public Overridable Property Capacity() As Integer
        Get
            Return _array.Length
        End Get
        Set(ByVal value As Integer)
            If (value = _array.Length) Then
                Return
            End If

            ' Shrinking below Count would drop elements, so it is refused; e.g. with 5 elements,
            ' setting Capacity to 4 throws.
            If (value < _count) Then
                Throw New ArgumentOutOfRangeException( _
                  "Capacity", value, "Value cannot be less than Count.")
            End If

            ' Zero gets past the check above only when Count is also zero, and it resets storage
            ' to the default-size array instead of an empty one.
            If (value = 0) Then
                _array = New String(StringCollection.DefaultCapacity - 1) {}
            Else
                Dim newArray As String() = New String(value) {}

                ' Only the first _count slots are copied; the tail needs no copying because the
                ' new array starts filled with Nothing.
                Array.Copy(_array, newArray, _count)

                _array = newArray
            End If
        End Set
    End Property

    Public Overridable ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
        Get
            Return _count
        End Get
    End Property

    Public Overridable ReadOnly Property IsFixedSize() As Boolean Implements System.Collections.IList.IsFixedSize
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsReadOnly() As Boolean Implements System.Collections.IList.IsReadOnly
        Get
            Return False
        End Get
    End Property

    Public Overridable ReadOnly Property IsSynchronized() As Boolean Implements System.Collections.ICollection.IsSynchronized
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Plain lists allow duplicates; the Unique wrapper overrides this to True.
    ''' </summary>
    Public Overridable ReadOnly Property IsUnique() As Boolean Implements IStringList.IsUnique
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' Reads and writes go through ValidateIndex, so only indexes 0 to Count - 1 are accepted even
    ''' though the array has more slots; a write counts as a change and invalidates enumerators.
    ''' </summary>
    Default Public Overridable Property Item(ByVal index As Integer) As String Implements IStringList.Item
        Get
            ValidateIndex(index)

            Return _array(index)
        End Get
        Set(ByVal value As String)
            ValidateIndex(index)

            _version += 1

            _array(index) = value
        End Set
    End Property
    ''' <summary>
    ''' Non-generic IList access; CStr converts the incoming object, so a boxed number is stored as
    ''' its text.
    ''' </summary>
    Private Property IList_Item(ByVal index As Integer) As Object Implements System.Collections.IList.Item
        Get
            Return Me.Item(index)
        End Get
        Set(ByVal value As Object)
            Me.Item(index) = CStr(value)
        End Set
    End Property

    ''' <summary>
    ''' The list itself serves as the lock object; the Synchronized wrapper locks on this value.
    ''' </summary>
    Public Overridable ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
        Get
            Return Me
        End Get
    End Property

    ''' <summary>
    ''' Appends at index _count, growing first only when every slot is filled, and returns the new
    ''' element's index; e.g. adding to a list of 3 returns 3.
    ''' </summary>
    Public Overridable Function Add(ByVal value As String) As Integer Implements IStringList.Add
        If (_count = _array.Length) Then
            EnsureCapacity(_count + 1)
        End If

        _version += 1

        _array(_count) = value
        _count += 1

        Return _count - 1
    End Function

    Protected Function IListAdd(ByVal value As Object) As Integer
        Return Add(CStr(value))
    End Function
    Private Function IList_Add(ByVal value As Object) As Integer Implements System.Collections.IList.Add
        Return IListAdd(value)
    End Function

    ''' <summary>
    ''' Copies straight from the source's backing array, growing once to fit both lists; an empty
    ''' source returns without counting as a change.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal collection As StringCollection)
        If (collection Is Nothing) Then
            Throw New ArgumentNullException("collection")
        End If

        If (collection.Count = 0) Then
            Return
        End If

        ' EnsureCapacity takes the larger of doubling and the exact need, so a large range grows
        ' the array in one step.
        If (_count + collection.Count > _array.Length) Then
            EnsureCapacity(_count + collection.Count)
        End If

        _version += 1

        ' Using the source's Count as the length limits the copy to its live elements, not its
        ' spare slots.
        Array.Copy(collection.InnerArray(), 0, _array, _count, collection.Count)

        _count += collection.Count
    End Sub

    ''' <summary>
    ''' Same as the collection overload, but the source is a plain array whose full length is
    ''' copied, including any Nothing entries it holds.
    ''' </summary>
    Public Overridable Sub AddRange(ByVal array As String())
        If (array Is Nothing) Then
            Throw New ArgumentNullException("array")
        End If

        If (array.Length = 0) Then
            Return
        End If

        If (_count + array.Length > _array.Length) Then
            EnsureCapacity(_count + array.Length)
        End If

        _version += 1

        Array.Copy(array, 0, _array, _count, array.Length)

        _count += array.Length
    End Sub

    ''' <summary>
    ''' Searches only the live range with the default comparer, so the result is meaningful only
    ''' after Sort() or when elements were added in that order; a missing value yields a negative
    ''' number, the bitwise complement of where it would be inserted.
    ''' </summary>
    Public Overridable Function BinarySearch(ByVal value As String) As Integer Implements IStringList.BinarySearch
        Return Array.BinarySearch(_array, 0, _count, value)
    End Function

    ''' <summary>
    ''' Empties the list but keeps the array's current size; an already empty list returns without
    ''' counting as a change.
    ''' </summary>
    Public Overridable Overloads Sub Clear()
        If (_count = 0) Then
            Return
        End If

        _version += 1

        ' Nulls the used slots so the strings can be collected and the slots past Count hold
        ' Nothing again.
        Array.Clear(_array, 0, _count)

        _count = 0
    End Sub
    Private Sub IStringList_Clear() Implements IStringList.Clear
        Me.Clear()
    End Sub
    Private Sub IList_Clear() Implements System.Collections.IList.Clear
        Me.Clear()
    End Sub

    ''' <summary>
    ''' Makes a separate list sized to the current Count and copies the live strings into it, so
    ''' later adds or removals on either list leave the other alone.
    ''' </summary>
    Public Overridable Function Clone() As Object Implements IStringList.Clone, ICloneable.Clone
        Dim sc As New StringCollection(_count)

        Array.Copy(_array, 0, sc._array, 0, _count)

        sc._count = _count

        sc._version = _version

        Return sc
    End Function

    ''' <summary>
    ''' Goes through IndexOf, so on a wrapper the overridden IndexOf searches the wrapped list.
    ''' </summary>
    Public Overloads Function Contains(ByVal value As String) As Boolean
        Return (IndexOf(value) >= 0)
    End Function

    Protected Function IListContains(ByVal value As Object) As Boolean
        Return Contains(CStr(value))
    End Function
    Private Function IList_Contains(ByVal value As Object) As Boolean Implements System.Collections.IList.Contains
        Return Me.IListContains(value)
    End Function

    ''' <summary>
    ''' Copies the live elements to the start of the target; CheckTargetArray first makes sure they
    ''' fit.
    ''' </summary>
    Public Overridable Overloads Sub CopyTo(ByVal array As String())
        CheckTargetArray(array, 0)

        Array.Copy(_array, array, _count)
    End Sub

    Public Overridable Overloads Sub CopyTo(ByVal array As String(), ByVal arrayIndex As Integer)
        CheckTargetArray(array, arrayIndex)

        Array.Copy(_array, 0, array, arrayIndex, _count)
    End Sub

    ''' <summary>
    ''' Non-generic CopyTo; the target must really be a String array, or the CType cast throws
    ''' before any copying.
    ''' </summary>
    Protected Sub ICollectionCopyTo(ByVal array As Array, ByVal arrayIndex As Integer) Implements System.Collections.ICollection.CopyTo
        CopyTo(CType(array, String()), arrayIndex)
    End Sub

    ''' <summary>
    ''' Each read creates a fresh enumerator positioned before the first element and tied to the
    ''' list's current version.
    ''' </summary>
    Public Overridable ReadOnly Property GetEnumerator() As IStringEnumerator Implements IStringList.GetEnumerator
        Get
            Return New Enumerator(Me)
        End Get
    End Property
    ''' <summary>
    ''' Lets For Each and other IEnumerable users reach the same enumerator; the cast holds because
    ''' Enumerator also implements IEnumerator.
    ''' </summary>
    Public Function GetEnumeratorIS() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
        Return CType(Me.GetEnumerator, System.Collections.IEnumerator)
    End Function

#End Region

#Region " IList Methods "

    ''' <summary>
    ''' Searches only indexes 0 to Count - 1 using string equality, so a match is exact and
    ''' case-sensitive; returns -1 when absent.
    ''' </summary>
    Public Overridable Overloads Function IndexOf(ByVal value As String) As Integer Implements IStringList.IndexOf
        Return Array.IndexOf(_array, value, 0, _count)
    End Function

    Protected Function IListIndexOf(ByVal value As Object) As Integer
        Return IndexOf(CStr(value))
    End Function
    Private Function IList_IndexOf(ByVal value As Object) As Integer Implements System.Collections.IList.IndexOf
        Return Me.IListIndexOf(value)
    End Function

    ''' <summary>
    ''' Accepts any index from 0 to Count inclusive, where Count itself appends. Growth happens
    ''' before the shift so the extra slot exists.
    ''' </summary>
    Public Overridable Overloads Sub Insert(ByVal index As Integer, ByVal value As String) Implements IStringList.Insert
        If (index < 0) Then
            Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
        End If

        If (index > _count) Then
            Throw New ArgumentOutOfRangeException("index", index, "Argument cannot exceed Count.")
        End If

        If (_count = _array.Length) Then
            EnsureCapacity(_count + 1)
        End If

        _version += 1

        ' Moves the tail up by one to open the slot; e.g. with 4 elements and index 1, elements 1
        ' to 3 move to 2 to 4.
        If index < _count Then
            Array.Copy(_array, index, _array, index + 1, _count - index)
        End If

        _array(index) = value

        _count += 1
    End Sub

    Protected Sub IListInsert(ByVal index As Integer, ByVal value As Object)
        Insert(index, CStr(value))
    End Sub
    Private Sub IList_Insert(ByVal index As Integer, ByVal value As Object) Implements System.Collections.IList.Insert
        Me.IListInsert(index, value)
    End Sub

    ''' <summary>
    ''' Returns a view, not a copy: reads pass to the given list, so its later changes show through,
    ''' while each member that would change it throws NotSupportedException.
    ''' </summary>
    Public Shared Function [ReadOnly](ByVal collection As StringCollection) As StringCollection
        If (collection Is Nothing) Then
            Throw New ArgumentNullException("collection")
        End If

        Return New ReadOnlyList(collection)
    End Function

    ''' <summary>
    ''' Removes only the first match found by IndexOf; a missing value is ignored without error.
    ''' </summary>
    Public Overridable Overloads Sub Remove(ByVal value As String) Implements IStringList.Remove
        Dim index As Integer = IndexOf(value)

        If (index >= 0) Then
            RemoveAt(index)
        End If
    End Sub

    Protected Sub IListRemove(ByVal value As Object)
        Remove(CStr(value))
    End Sub
    Private Sub IList_Remove(ByVal value As Object) Implements System.Collections.IList.Remove
        Me.IListRemove(value)
    End Sub

    ''' <summary>
    ''' Shifts the later elements down one place, then clears the slot that was last in use; e.g.
    ''' removing index 1 of 4 moves elements 2 and 3 to 1 and 2 and clears slot 3.
    ''' </summary>
    Public Overridable Overloads Sub RemoveAt(ByVal index As Integer)
        ValidateIndex(index)

        _version += 1

        If (index < _count) Then
            Array.Copy(_array, index + 1, _array, index, _count - index - 1)

            _count -= 1
        End If

        _array(_count) = Nothing
    End Sub
    Private Sub IList_RemoveAt(ByVal index As Integer) Implements System.Collections.IList.RemoveAt
        Me.RemoveAt(index)
    End Sub
    Private Sub IStringList_RemoveAt(ByVal index As Integer) Implements IStringList.RemoveAt
        Me.RemoveAt(index)
    End Sub

    ''' <summary>
    ''' Checks run in order: negative index, negative count, then a range reaching past Count; e.g.
    ''' index 3 with count 3 on 5 elements throws ArgumentException. A zero count is validated but
    ''' changes nothing.
    ''' </summary>
    Public Overridable Overloads Sub RemoveRange(ByVal index As Integer, ByVal count As Integer) Implements IStringList.RemoveRange
        If (index < 0) Then
            Throw New ArgumentOutOfRangeException( _
                "index", index, "Argument cannot be negative.")
        End If

        If (count < 0) Then
            Throw New ArgumentOutOfRangeException( _
                "count", count, "Argument cannot be negative.")
        End If

        If (index + count > _count) Then
            Throw New ArgumentException( _
                "Arguments denote invalid range of elements.")
        End If

        If (count = 0) Then
            Return
        End If

        _version += 1

        ' Count is reduced first, so it now marks the end of the kept elements; e.g. 5 elements,
        ' index 1, count 2 gives _count 3.
        _count -= count

        ' Moves the elements after the removed range down; in the example, old slots 3 and 4 land
        ' in 1 and 2. Skipped when the range ran to the end.
        If (index < _count) Then
            Array.Copy(_array, index + count, _array, index, _count - index)
        End If

        ' Clears the count slots just past the new end, which held removed strings or ones already
        ' moved down; in the example, slots 3 and 4.
        Array.Clear(_array, _count, count)
    End Sub

    ''' <summary>
    ''' Lists of zero or one element are left alone and do not count as a change.
    ''' </summary>
    Public Overridable Overloads Sub Reverse() Implements IStringList.Reverse
        If (_count <= 1) Then
            Return
        End If

        _version += 1

        Array.Reverse(_array, 0, _count)
    End Sub

    ''' <summary>
    ''' Same range checks as RemoveRange; a range of one element or less changes nothing.
    ''' </summary>
    Public Overridable Overloads Sub Reverse(ByVal index As Integer, ByVal count As Integer) Implements IStringList.Reverse
        If (index < 0) Then
            Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
        End If

        If (count < 0) Then
            Throw New ArgumentOutOfRangeException("count", count, "Argument cannot be negative.")
        End If

        If (index + count > _count) Then
            Throw New ArgumentException("Arguments denote invalid range of elements.")
        End If

        If (count <= 1 OrElse _count <= 1) Then
            Return
        End If

        _version += 1

        Array.Reverse(_array, index, count)
    End Sub

    ''' <summary>
    ''' Orders the live range with the default comparer, the same one BinarySearch uses, so a search
    ''' after this sort is valid.
    ''' </summary>
    Public Overridable Overloads Sub Sort() Implements IStringList.Sort
        If (_count <= 1) Then
            Return
        End If

        _version += 1

        Array.Sort(_array, 0, _count)
    End Sub

    ''' <summary>
    ''' After sorting with a comparer that orders differently from the default one, BinarySearch
    ''' results no longer match the stored order.
    ''' </summary>
    Public Overridable Overloads Sub Sort(ByVal comparer As System.Collections.IComparer) Implements IStringList.Sort
        If (_count <= 1) Then
            Return
        End If

        _version += 1

        Array.Sort(_array, 0, _count, comparer)
    End Sub

    ''' <summary>
    ''' Sorts just the given slice; the range rules match RemoveRange, and slices of one element or
    ''' less are untouched.
    ''' </summary>
    Public Overridable Overloads Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer) Implements IStringList.Sort
        If (index < 0) Then
            Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
        End If

        If (count < 0) Then
            Throw New ArgumentOutOfRangeException("count", count, "Argument cannot be negative.")
        End If

        If (index + count > _count) Then
            Throw New ArgumentException("Arguments denote invalid range of elements.")
        End If

        If (count <= 1 OrElse _count <= 1) Then
            Return
        End If

        _version += 1

        Array.Sort(_array, index, count, comparer)
    End Sub

    ''' <summary>
    ''' Wraps the list so each member that touches the contents takes a lock on its SyncRoot; code
    ''' that locks the same SyncRoot directly is serialized with the wrapper's calls.
    ''' </summary>
    Public Shared Function Synchronized(ByVal collection As StringCollection) As StringCollection
        If (collection Is Nothing) Then
            Throw New ArgumentNullException("collection")
        End If

        Return New SyncList(collection)
    End Function

    ''' <summary>
    ''' Copies only the live elements into a new array sized to Count; an empty list gives a
    ''' zero-length array because the upper bound is -1.
    ''' </summary>
    Public Overridable Overloads Function ToArray() As String() Implements IStringList.ToArray
        Dim array As String() = New String(_count - 1) {}

        Array.Copy(_array, array, _count)

        Return array
    End Function

    ''' <summary>
    ''' Asks the Capacity setter for Count slots; on an empty list that value is zero, which resets
    ''' storage to the default size instead.
    ''' </summary>
    Public Overridable Sub TrimToSize() Implements IStringList.TrimToSize
        Capacity = _count
    End Sub

    ''' <summary>
    ''' Scans from the last element down, comparing each position with the first index of its value;
    ''' e.g. for a, b, a the check at index 2 finds a at 0 and throws. Like ReadOnly, the result is
    ''' a view over the given list, not a copy.
    ''' </summary>
    Public Shared Function Unique(ByVal collection As StringCollection) As StringCollection
        If (collection Is Nothing) Then
            Throw New ArgumentNullException("collection")
        End If

        For i As Integer = collection.Count - 1 To 1 Step -1
            If (collection.IndexOf(collection.Item(i)) < i) Then
                Throw New ArgumentException( _
                  "collection", "Argument cannot contain duplicate elements.")
            End If
        Next

        Return New UniqueList(collection)
    End Function

#End Region

#Region " Private Methods "

    ''' <summary>
    ''' Enumerator guard: Current is only valid after MoveNext has placed the index inside 0 to
    ''' Count - 1.
    ''' </summary>
    Private Sub CheckEnumIndex(ByVal index As Integer)
        If (index < 0 OrElse index >= _count) Then
            Throw New InvalidOperationException( _
              "Enumerator is not on a collection element.")
        End If
    End Sub

    ''' <summary>
    ''' Enumerator guard: a version differing from the one the enumerator captured means the list
    ''' changed since then.
    ''' </summary>
    Private Sub CheckEnumVersion(ByVal version As Integer)
        If (version <> _version) Then
            Throw New InvalidOperationException( _
              "Enumerator invalidated by modification to collection.")
        End If
    End Sub

    ''' <summary>
    ''' Validates the CopyTo target in order: present, one-dimensional, start index non-negative and
    ''' inside the array, then room for Count elements. A zero-length target is refused even for an
    ''' empty list, since index 0 is not below length 0.
    ''' </summary>
    Private Sub CheckTargetArray(ByVal array As Array, ByVal arrayIndex As Integer)
        If (array Is Nothing) Then
            Throw New ArgumentNullException("array")
        End If

        If (array.Rank > 1) Then
            Throw New ArgumentException( _
              "Argument cannot be multidimensional.", "array")
        End If

        If (arrayIndex < 0) Then
            Throw New ArgumentOutOfRangeException( _
              "arrayIndex", arrayIndex, "Argument cannot be negative.")
        End If

        If (arrayIndex >= array.Length) Then
            Throw New ArgumentException( _
              "Argument must be less than array length.", "arrayIndex")
        End If

        ' E.g. a target of length 10 starting at 7 has room for 3, so a list of 4 is refused.
        If (_count > array.Length - arrayIndex) Then
            Throw New ArgumentException( _
              "Argument section must be large enough for collection.", "array")
        End If
    End Sub

    ''' <summary>
    ''' Grows to double the current array length, or to minimum when doubling is not enough, and
    ''' lets the Capacity setter reallocate and copy. E.g. a full 17-slot array doubles to 34 on
    ''' Add, while an AddRange needing 50 jumps straight to 50.
    ''' </summary>
    Private Sub EnsureCapacity(ByVal minimum As Integer)
        Dim newCapacity As Integer = CInt(IIf(_array.Length = 0, _
          _defaultCapacity, _array.Length * 2))

        If (newCapacity < minimum) Then
            newCapacity = minimum
        End If

        Capacity = newCapacity
    End Sub

    ''' <summary>
    ''' Allows indexes 0 to Count - 1; spare slots past Count are rejected even though the array
    ''' holds them.
    ''' </summary>
    Private Sub ValidateIndex(ByVal index As Integer)
        If (index < 0) Then
            Throw New ArgumentOutOfRangeException( _
            "index", index, "Argument cannot be negative.")
        End If

        If (index >= _count) Then
            Throw New ArgumentOutOfRangeException( _
            "index", index, "Argument must be less than Count.")
        End If
    End Sub

#End Region

#Region " StringCollectionEnumerator Class "

    ''' <summary>
    ''' Walks a list by index, capturing its version at creation; MoveNext, Reset and Current throw
    ''' once the list has changed. It starts before the first element, so Current is invalid until
    ''' MoveNext returns True.
    ''' </summary>
    <Serializable()> Private NotInheritable Class Enumerator
        Implements IStringEnumerator, System.Collections.IEnumerator

#Region " Member Variables "

        Private _collection As StringCollection
        Private _index As Integer
        Private _version As Integer

#End Region

#Region " Constructor Methods "

        Friend Sub New(ByVal collection As StringCollection)
            _collection = collection
            _version = collection._version
            ' -1 means before the first element; the first MoveNext moves to 0.
            _index = -1
        End Sub

#End Region

#Region " IEnumerator Methods "

        ''' <summary>
        ''' The index is checked before the version, so reading before the first MoveNext or past
        ''' the end reports that first.
        ''' </summary>
        Public ReadOnly Property Current() As String Implements IStringEnumerator.Current
            Get
                _collection.CheckEnumIndex(_index)
                _collection.CheckEnumVersion(_version)

                Return _collection.Item(_index)
            End Get
        End Property
        Private ReadOnly Property IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
            Get
                Return Me.Current
            End Get
        End Property

        ''' <summary>
        ''' Checks the version before advancing, then reports whether the new index is still inside
        ''' the list; past the end it keeps returning False and Current throws.
        ''' </summary>
        Public Function MoveNext() As Boolean
            _collection.CheckEnumVersion(_version)

            _index += 1

            Return (_index < _collection.Count)
        End Function
        Private Function IEnumerator_MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
            Return Me.MoveNext
        End Function
        Private Function IStringEnumerator_MoveNext() As Boolean Implements IStringEnumerator.MoveNext
            Return Me.MoveNext
        End Function

        ''' <summary>
        ''' Also refuses to run once the list has changed, so an enumerator cannot be reset and
        ''' reused after a modification.
        ''' </summary>
        Public Sub Reset()
            _collection.CheckEnumVersion(_version)

            _index = -1
        End Sub
        Private Sub IEnumerator_Reset() Implements System.Collections.IEnumerator.Reset
            Me.Reset()
        End Sub
        Private Sub IStringEnumerator_Reset() Implements IStringEnumerator.Reset
            Me.Reset()
        End Sub

#End Region

    End Class

#End Region

#Region " StringCollectionReadOnlyList Class "

    ''' <summary>
    ''' Read-only view: reading members forward to the wrapped list, so its later changes show
    ''' through, and each member that would change contents or capacity throws
    ''' NotSupportedException.
    ''' </summary>
    <Serializable()> Private NotInheritable Class ReadOnlyList
        Inherits StringCollection

#Region " Member Variables "

        ''' <summary>
        ''' The wrapped list; this wrapper's own inherited array stays Nothing.
        ''' </summary>
        Private _collection As StringCollection

#End Region

#Region " Constructor Methods "

        Friend Sub New(ByVal collection As StringCollection)
            MyBase.New(StringCollection.Tag.Default)

            _collection = collection
        End Sub

#End Region

#Region " StringCollection Methods "

        ''' <summary>
        ''' Passes the wrapped array through so this view can be the source of another list's
        ''' AddRange or copy constructor.
        ''' </summary>
        Protected Overrides Function InnerArray() As String()
            Return _collection.InnerArray
        End Function

        Public Overrides Property Capacity() As Integer
            Get
                Return _collection.Capacity
            End Get
            Set(ByVal value As Integer)
                Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
            End Set
        End Property

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _collection.Count
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized() As Boolean
            Get
                Return _collection.IsSynchronized
            End Get
        End Property

        Public Overrides ReadOnly Property IsUnique() As Boolean
            Get
                Return _collection.IsUnique
            End Get
        End Property

        Default Public Overrides Property Item(ByVal index As Integer) As String
            Get
                Return _collection.Item(index)
            End Get
            Set(ByVal value As String)
                Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
            End Set
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _collection.SyncRoot
            End Get
        End Property

        Public Overrides Function Add(ByVal value As String) As Integer
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Function

        Public Overrides Sub AddRange(ByVal collection As StringCollection)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub AddRange(ByVal array As String())
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Function BinarySearch(ByVal value As String) As Integer
            Return _collection.BinarySearch(value)
        End Function

        Public Overrides Sub Clear()
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        ''' <summary>
        ''' Clones the wrapped list and wraps the copy, so the clone is still read-only but no
        ''' longer follows the original.
        ''' </summary>
        Public Overrides Function Clone() As Object
            Return New ReadOnlyList(CType(_collection.Clone, StringCollection))
        End Function

        Public Overrides Overloads Sub CopyTo(ByVal array As String())
            _collection.CopyTo(array)
        End Sub

        Public Overrides Overloads Sub CopyTo(ByVal array As String(), ByVal arrayIndex As Integer)
            _collection.CopyTo(array, arrayIndex)
        End Sub

        ''' <summary>
        ''' The enumerator belongs to the wrapped list, so it checks that list's version.
        ''' </summary>
        Public Overrides ReadOnly Property GetEnumerator() As IStringEnumerator
            Get
                Return _collection.GetEnumerator
            End Get
        End Property

        Public Overrides Function IndexOf(ByVal value As String) As Integer
            Return _collection.IndexOf(value)
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As String)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub Remove(ByVal value As String)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub Reverse()
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub Reverse(ByVal index As Integer, ByVal count As Integer)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub Sort()
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub Sort(ByVal comparer As System.Collections.IComparer)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
            Throw New NotSupportedException( _
                    "Read-only collections cannot be modified.")
        End Sub

        Public Overrides Function ToArray() As String()
            Return _collection.ToArray
        End Function

        Public Overrides Sub TrimToSize()
            Throw New NotSupportedException( _
                     "Read-only collections cannot be modified.")
        End Sub

#End Region

    End Class

#End Region

#Region " StringCollectionSyncList Class "

    ''' <summary>
    ''' Locking wrapper: each member that touches contents or capacity runs its forwarded call
    ''' inside SyncLock on the wrapped list's SyncRoot.
    ''' </summary>
    <Serializable()> Private NotInheritable Class SyncList
        Inherits StringCollection

#Region " Member Variables "

        Private _collection As StringCollection
        Private _root As Object

#End Region

#Region " Constructor Methods "

        Friend Sub New(ByVal collection As StringCollection)
            MyBase.New(StringCollection.Tag.Default)

            ' Captured once at construction; since a plain list returns itself as SyncRoot, this
            ' is normally the wrapped list.
            _root = collection.SyncRoot
            _collection = collection
        End Sub

#End Region

#Region " StringCollection Methods "

        Protected Overrides Function InnerArray() As String()
            SyncLock _root
                Return _collection.InnerArray
            End SyncLock
        End Function

        Public Overrides Property Capacity() As Integer
            Get
                SyncLock _root
                    Return _collection.Capacity
                End SyncLock
            End Get
            Set(ByVal value As Integer)
                SyncLock _root
                    _collection.Capacity = value
                End SyncLock
            End Set
        End Property

        Public Overrides ReadOnly Property Count() As Integer
            Get
                SyncLock _root
                    Return _collection.Count
                End SyncLock
            End Get
        End Property

        ''' <summary>
        ''' Plain flag reads forward without taking the lock.
        ''' </summary>
        Public Overrides ReadOnly Property IsFixedSize() As Boolean
            Get
                Return _collection.IsFixedSize
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return _collection.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized() As Boolean
            Get
                Return True
            End Get
        End Property

        Public Overrides ReadOnly Property IsUnique() As Boolean
            Get
                Return _collection.IsUnique
            End Get
        End Property

        Default Public Overrides Property Item(ByVal index As Integer) As String
            Get
                SyncLock _root
                    Return _collection.Item(index)
                End SyncLock
            End Get
            Set(ByVal value As String)
                SyncLock _root
                    _collection.Item(index) = value
                End SyncLock
            End Set
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _root
            End Get
        End Property

        Public Overrides Function Add(ByVal value As String) As Integer
            SyncLock _root
                Return _collection.Add(value)
            End SyncLock
        End Function

        Public Overrides Sub AddRange(ByVal collection As StringCollection)
            SyncLock _root
                _collection.AddRange(collection)
            End SyncLock
        End Sub

        Public Overrides Sub AddRange(ByVal array As String())
            SyncLock _root
                _collection.AddRange(array)
            End SyncLock
        End Sub

        Public Overrides Function BinarySearch(ByVal value As String) As Integer
            SyncLock _root
                Return _collection.BinarySearch(value)
            End SyncLock
        End Function

        Public Overrides Sub Clear()
            SyncLock _root
                _collection.Clear()
            End SyncLock
        End Sub

        ''' <summary>
        ''' The copy gets its own wrapper, which locks on the copy's SyncRoot, not this one.
        ''' </summary>
        Public Overrides Function Clone() As Object
            SyncLock _root
                Return New SyncList(CType(_collection.Clone, StringCollection))
            End SyncLock
        End Function

        Public Overrides Overloads Sub CopyTo(ByVal array As String())
            SyncLock _root
                _collection.CopyTo(array)
            End SyncLock
        End Sub

        Public Overrides Overloads Sub CopyTo(ByVal array As String(), ByVal arrayIndex As Integer)
            SyncLock _root
                _collection.CopyTo(array, arrayIndex)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Only creating the enumerator happens under the lock; MoveNext and Current on the
        ''' returned enumerator take no lock of their own.
        ''' </summary>
        Public Overrides ReadOnly Property GetEnumerator() As IStringEnumerator
            Get
                SyncLock _root
                    Return _collection.GetEnumerator
                End SyncLock
            End Get
        End Property

        Public Overrides Function IndexOf(ByVal value As String) As Integer
            SyncLock _root
                Return _collection.IndexOf(value)
            End SyncLock
        End Function

        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As String)
            SyncLock _root
                _collection.Insert(index, value)
            End SyncLock
        End Sub

        Public Overrides Sub Remove(ByVal value As String)
            SyncLock _root
                _collection.Remove(value)
            End SyncLock
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            SyncLock _root
                _collection.RemoveAt(index)
            End SyncLock
        End Sub

        Public Overrides Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            SyncLock _root
                _collection.RemoveRange(index, count)
            End SyncLock
        End Sub

        Public Overrides Sub Reverse()
            SyncLock _root
                _collection.Reverse()
            End SyncLock
        End Sub

        Public Overrides Sub Reverse(ByVal index As Integer, ByVal count As Integer)
            SyncLock _root
                _collection.Reverse(index, count)
            End SyncLock
        End Sub

        Public Overrides Sub Sort()
            SyncLock _root
                _collection.Sort()
            End SyncLock
        End Sub

        Public Overrides Sub Sort(ByVal comparer As System.Collections.IComparer)
            SyncLock _root
                _collection.Sort(comparer)
            End SyncLock
        End Sub

        Public Overrides Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
            SyncLock _root
                _collection.Sort(index, count, comparer)
            End SyncLock
        End Sub

        Public Overrides Function ToArray() As String()
            SyncLock _root
                Return _collection.ToArray
            End SyncLock
        End Function

        Public Overrides Sub TrimToSize()
            SyncLock _root
                _collection.TrimToSize()
            End SyncLock
        End Sub

#End Region

    End Class

#End Region

#Region " StringCollectionUniqueList Class "

    ''' <summary>
    ''' Duplicate-rejecting wrapper: members that add or overwrite values first check the wrapped
    ''' list's current contents with IndexOf and throw NotSupportedException on a match, then
    ''' forward; other members forward unchanged. Building one through StringCollection.Unique also
    ''' rejects a list that already holds duplicates.
    ''' </summary>
    <Serializable()> Private NotInheritable Class UniqueList
        Inherits StringCollection

#Region " Member Variables "

        Private _collection As StringCollection

#End Region

#Region " Constructor Methods "

        Friend Sub New(ByVal collection As StringCollection)
            MyBase.New(StringCollection.Tag.Default)

            _collection = collection
        End Sub

#End Region

#Region " StringCollection Methods "

        Protected Overrides Function InnerArray() As String()
            Return _collection.InnerArray
        End Function

        Public Overrides Property Capacity() As Integer
            Get
                Return _collection.Capacity
            End Get
            Set(ByVal value As Integer)
                _collection.Capacity = value
            End Set
        End Property

        Public Overrides ReadOnly Property Count() As Integer
            Get
                Return _collection.Count
            End Get
        End Property

        Public Overrides ReadOnly Property IsFixedSize() As Boolean
            Get
                Return _collection.IsFixedSize
            End Get
        End Property

        Public Overrides ReadOnly Property IsReadOnly() As Boolean
            Get
                Return _collection.IsReadOnly
            End Get
        End Property

        Public Overrides ReadOnly Property IsSynchronized() As Boolean
            Get
                Return _collection.IsSynchronized
            End Get
        End Property

        Public Overrides ReadOnly Property IsUnique() As Boolean
            Get
                Return True
            End Get
        End Property

        Default Public Overrides Property Item(ByVal index As Integer) As String
            Get
                Return _collection.Item(index)
            End Get
            Set(ByVal value As String)
                ' Writing a value already at this same index is allowed; e.g. for a, b, setting
                ' index 1 to b passes, but setting index 0 to b throws.
                CheckUnique(index, value)
                _collection.Item(index) = value
            End Set
        End Property

        Public Overrides ReadOnly Property SyncRoot() As Object
            Get
                Return _collection.SyncRoot
            End Get
        End Property

        ''' <summary>
        ''' Checks before forwarding, so a rejected Add leaves the wrapped list unchanged.
        ''' </summary>
        Public Overrides Function Add(ByVal value As String) As Integer
            CheckUnique(value)

            Return _collection.Add(value)
        End Function

        Public Overrides Sub AddRange(ByVal collection As StringCollection)
            ' Every value is checked against the current contents and the others given before any
            ' is added, so a rejected value leaves the list exactly as it was.
            Unique(collection)
            ' IndexOf here searches the wrapped list, so this loop finds clashes with stored
            ' values; clashes among the incoming values are caught by the Unique call above it.
            For Each value As String In collection
                CheckUnique(value)
            Next

            _collection.AddRange(collection)
        End Sub

        Public Overrides Sub AddRange(ByVal array As String())
            ' Copying the array into a temporary list lets the shared duplicate scan run over it;
            ' a null array throws ArgumentNullException from that constructor.
            Unique(New StringCollection(array))
            For Each value As String In array
                CheckUnique(value)
            Next

            _collection.AddRange(array)
        End Sub

        Public Overrides Function BinarySearch(ByVal value As String) As Integer
            Return _collection.BinarySearch(value)
        End Function

        Public Overrides Sub Clear()
            _collection.Clear()
        End Sub

        Public Overrides Function Clone() As Object
            Return New UniqueList(CType(_collection.Clone, StringCollection))
        End Function

        Public Overrides Overloads Sub CopyTo(ByVal array As String())
            _collection.CopyTo(array)
        End Sub

        Public Overrides Overloads Sub CopyTo(ByVal array As String(), ByVal arrayIndex As Integer)
            _collection.CopyTo(array, arrayIndex)
        End Sub

        Public Overrides ReadOnly Property GetEnumerator() As IStringEnumerator
            Get
                Return _collection.GetEnumerator
            End Get
        End Property

        Public Overrides Function IndexOf(ByVal value As String) As Integer
            Return _collection.IndexOf(value)
        End Function

        ''' <summary>
        ''' Only the value is checked here; the wrapped Insert then validates the index.
        ''' </summary>
        Public Overrides Sub Insert(ByVal index As Integer, ByVal value As String)
            CheckUnique(value)

            _collection.Insert(index, value)
        End Sub

        ''' <summary>
        ''' Removal and reordering cannot create duplicates, so these members forward without
        ''' checks.
        ''' </summary>
        Public Overrides Sub Remove(ByVal value As String)
            _collection.Remove(value)
        End Sub

        Public Overrides Sub RemoveAt(ByVal index As Integer)
            _collection.RemoveAt(index)
        End Sub

        Public Overrides Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
            _collection.RemoveRange(index, count)
        End Sub

        Public Overrides Sub Reverse()
            _collection.Reverse()
        End Sub

        Public Overrides Sub Reverse(ByVal index As Integer, ByVal count As Integer)
            _collection.Reverse(index, count)
        End Sub

        Public Overrides Sub Sort()
            _collection.Sort()
        End Sub

        Public Overrides Sub Sort(ByVal comparer As System.Collections.IComparer)
            _collection.Sort(comparer)
        End Sub

        Public Overrides Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
            _collection.Sort(index, count, comparer)
        End Sub

        Public Overrides Function ToArray() As String()
            Return _collection.ToArray
        End Function

        Public Overrides Sub TrimToSize()
            _collection.TrimToSize()
        End Sub

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' Overload for new values: any existing match is a duplicate.
        ''' </summary>
        Private Overloads Sub CheckUnique(ByVal value As String)
            If (IndexOf(value) >= 0) Then
                Throw New NotSupportedException( _
                        "Unique collections cannot contain duplicate elements.")
            End If
        End Sub

        ''' <summary>
        ''' Overload for overwrites: a match at the index being replaced does not count.
        ''' </summary>
        Private Overloads Sub CheckUnique(ByVal index As Integer, ByVal value As String)
            Dim i As Integer = IndexOf(value)

            If (i >= 0 AndAlso i <> index) Then
                Throw New NotSupportedException( _
                    "Unique collections cannot contain duplicate elements.")
            End If
        End Sub

#End Region

    End Class

#End Region

End Class
