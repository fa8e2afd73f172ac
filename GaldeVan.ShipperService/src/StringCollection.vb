' Keeps a growable list of strings in an array whose first Count slots hold the items, with a
' version number that each change bumps so enumerators fail once the list is modified under them.
' The typed members do the work. The IList, ICollection and IEnumerable members convert with CStr
' or DirectCast and forward to them. The shared ReadOnly, Synchronized and Unique functions return
' private nested subclasses that forward to one held collection. One throws NotSupportedException
' on changes, one locks the held SyncRoot around each call, and one rejects values already
' present. These wrappers hold the given collection itself, so changes made straight to it show
' through them.
Option Explicit On
Option Strict On

Imports System

<Serializable()> Partial Public Class StringCollection : Implements IStringList, System.Collections.IList, System.ICloneable

	''' <summary>
	''' Used only by the nested wrappers. It leaves the array unset, which works because each
	''' wrapper forwards the members it overrides to its held collection.
	''' </summary>
	Private Sub New(ByVal tag As Tag)
	End Sub

	Public Sub New()
		MyBase.New()
		' A VB array bound is the highest index, so this makes 17 slots. Likewise, New String(n)
		' below always makes n + 1 slots.
		Me._array = New String(16) {}
	End Sub

	''' <summary>
	''' A capacity of 0 is allowed and still gives one slot, since the bound makes capacity + 1.
	''' </summary>
	Public Sub New(ByVal capacity As Integer)
		If capacity < 0 Then
			Throw New ArgumentOutOfRangeException("capacity", capacity, "Argument cannot be negative.")
		End If

		Me._array = New String(capacity) {}
	End Sub

	Public Sub New(ByVal collection As StringCollection)
		If collection Is Nothing Then
			Throw New ArgumentNullException("collection")
		End If

		' Sized from the source Count, so the AddRange below fits without growing. For example, 3
		' items give 4 slots.
		Me._array = New String(collection.Count) {}
		AddRange(collection)
	End Sub

	Public Sub New(ByVal array() As String)
		If array Is Nothing Then
			Throw New ArgumentNullException("array")
		End If

		Me._array = New String(array.Length) {}
		AddRange(array)
	End Sub

	''' <summary>
	''' AddRange reads its source through this, so a wrapper passed as the source supplies the array
	''' of the list it wraps. Only the first Count entries of the result are items.
	''' </summary>
	Protected Overridable Function InnerArray() As String()
		Return Me._array
	End Function


#Region "IList"

	Public Overridable Property Capacity() As Integer
		Get
			Return Me._array.Length
		End Get
		Set(ByVal value As Integer)
			' Setting the current length is a no-op. A value below Count throws before anything is
			' reallocated.
			If (value <> Me._array.Length) Then
				If (value < Me._count) Then
					Throw New ArgumentOutOfRangeException("Capacity", value, "Value cannot be less than Count.")
				End If

				' Reached only when Count is 0, because any value below Count has already thrown.
				' For example, TrimToSize on an empty list lands here.
				If (value = 0) Then

					Me._array = New String(16) {}

					' need some arbitrary minimum greater than zero
					Return

				End If

				' Dim array(value) declares an upper bound, so the new array has value + 1 slots
				' and Capacity then reads value + 1. For example, setting 34 gives 35. Only the
				' first Count items are copied; the rest stay Nothing.
				Dim array(value) As String
				System.Array.Copy(Me._array, array, Me._count)
				Me._array = array
			End If
		End Set
	End Property


	Public Overridable ReadOnly Property Count() As Integer Implements System.Collections.ICollection.Count
		Get
			Return Me._count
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
	''' The plain list allows duplicates. Only the wrapper returned by Unique reports True.
	''' </summary>
	Public Overridable ReadOnly Property IsUnique() As Boolean
		Get
			Return False
		End Get
	End Property

	Default Public Overridable Property Item(ByVal index As Integer) As String
		Get
			' ValidateIndex keeps reads within 0 to Count - 1, so free slots past Count are never
			' exposed.
			ValidateIndex(index)
			Return Me._array(index)
		End Get
		Set(ByVal Value As String)
			ValidateIndex(index)
			' Bumping the version on assignment makes any open enumerator throw at its next step,
			' even though Count is unchanged.
			Me._version = (Me._version + 1)
			Me._array(index) = Value
		End Set
	End Property


	''' <summary>
	''' IList callers reach the typed indexer through here. CStr converts the object before the
	''' typed setter validates the index.
	''' </summary>
	Private Property System_Collections_IList_Item(ByVal index As Integer) As Object Implements System.Collections.IList.Item
		Get
			Return Me.Item(index)
		End Get
		Set(ByVal Value As Object)
			Me.Item(index) = CStr(Value)
		End Set
	End Property


	''' <summary>
	''' Returns the collection itself. SyncList locks on this object, so code that locks the
	''' collection directly also excludes the wrapper's calls.
	''' </summary>
	Public Overridable Overloads ReadOnly Property SyncRoot() As Object Implements System.Collections.ICollection.SyncRoot
		Get
			Return Me
		End Get
	End Property

	Public Overridable Overloads Function Add(ByVal value As String) As Integer Implements IStringList.Add
		' Grows only when every slot is used. Because EnsureCapacity at least doubles, a long run
		' of Adds reallocates rarely.
		If Me._count = Me._array.Length Then
			EnsureCapacity(Me._count + 1)
		End If

		Me._version = Me._version + 1
		Me._array(Me._count) = value
		Me._count = Me._count + 1

		' Returns the new item's index, which is Count - 1 after the increment. For example, the
		' first Add on an empty list returns 0.
		Return Me._count - 1
	End Function

	''' <summary>
	''' Protected hook shared by the IList.Add bridge; it goes through the overridable Add, so
	''' wrappers apply their own rules.
	''' </summary>
	Protected Function IListAdd(ByVal value As Object) As Integer

		Return Add(CStr(value))

	End Function

	Private Function System_Collections_IList_Add(ByVal value As Object) As Integer Implements System.Collections.IList.Add

		Return IListAdd(value)

	End Function


	Public Overridable Sub AddRange(ByVal collection As StringCollection)
		If collection Is Nothing Then
			Throw New ArgumentNullException("collection")
		End If

		If collection.Count = 0 Then
			Return
		End If
		' For example, Count 5 plus 4 items into 17 slots needs no growth and leaves Count at 9.
		If Me._count + collection.Count > Me._array.Length Then

			EnsureCapacity(Me._count + collection.Count)

		End If

		Me._version = Me._version + 1
		' InnerArray is read after any growth, so adding a list to itself copies from the enlarged
		' array, which still holds the original items. The length is taken before Count changes.
		System.Array.Copy(collection.InnerArray(), 0, Me._array, Me._count, collection.Count)
		Me._count = Me._count + collection.Count

	End Sub 'AddRange

	Public Overridable Sub AddRange(ByVal array() As String)
		If array Is Nothing Then
			Throw New ArgumentNullException("array")
		End If

		If array.Length = 0 Then
			Return
		End If
		' Same growth rule as the collection overload: enlarge only when the items would pass the
		' current length.
		If Me._count + array.Length > Me._array.Length Then

			EnsureCapacity(Me._count + array.Length)
		End If

		Me._version = Me._version + 1
		System.Array.Copy(array, 0, Me._array, Me._count, array.Length)
		Me._count = Me._count + array.Length

	End Sub 'AddRange

	''' <summary>
	''' Searches only the first Count slots with the default comparison, so the list must already be
	''' sorted that way. A miss returns the bitwise complement of the insertion point, for example
	''' -3 when the value belongs at index 2.
	''' </summary>
	Public Overridable Function BinarySearch(ByVal value As String) As Integer
		Return System.Array.BinarySearch(Me._array, 0, Me._count, value)
	End Function

	Public Overridable Sub Clear() Implements IStringList.Clear, System.Collections.IList.Clear
		' An empty list returns without bumping the version, so open enumerators stay valid.
		If Me._count = 0 Then
			Return
		End If

		Me._version = Me._version + 1
		' Sets the used slots to Nothing so the array keeps no references to removed strings.
		' Capacity stays the same.
		System.Array.Clear(Me._array, 0, Me._count)
		Me._count = 0
	End Sub


	Public Overridable Function Clone() As Object Implements System.ICloneable.Clone
		' The new list gets room for Count + 1 items and the same version. The strings themselves
		' are shared, which is harmless because .NET strings are immutable.
		Dim collection As StringCollection = New StringCollection(Me._count)
		System.Array.Copy(Me._array, 0, collection._array, 0, Me._count)
		collection._count = Me._count
		collection._version = Me._version
		Return collection
	End Function


	''' <summary>
	''' Not overridable, but it goes through IndexOf, which every wrapper overrides.
	''' </summary>
	Public Function Contains(ByVal value As String) As Boolean Implements IStringList.Contains
		Return (IndexOf(value) >= 0)
	End Function

	Protected Function IListContains(ByVal value As Object) As Boolean

		Return Contains(CStr(value))

	End Function

	Private Function System_Collections_IList_Contains(ByVal value As Object) As Boolean Implements System.Collections.IList.Contains

		Return IListContains(value)

	End Function


	Public Overridable Sub CopyTo(ByVal array() As String)
		' The target is checked before anything is written, so a target that is too small fails
		' with nothing copied.
		CheckTargetArray(array, 0)
		System.Array.Copy(Me._array, array, Me._count)
	End Sub

	Public Overridable Sub CopyTo(ByVal array() As String, ByVal arrayIndex As Integer) Implements IStringInterface.CopyTo
		CheckTargetArray(array, arrayIndex)
		System.Array.Copy(Me._array, 0, array, arrayIndex, Me._count)
	End Sub

	''' <summary>
	''' DirectCast throws InvalidCastException when the target is not a String array.
	''' </summary>
	Protected Sub ICollectionCopyTo(ByVal array As System.Array, ByVal arrayIndex As Integer) Implements System.Collections.ICollection.CopyTo

		CopyTo(DirectCast(array, String()), arrayIndex)

	End Sub


	''' <summary>
	''' A property, not a method, so the IEnumerable member below bridges to it. Each read creates a
	''' fresh enumerator tied to the current version.
	''' </summary>
	Public Overridable ReadOnly Property GetEnumerator() As IStringEnumerator
		Get
			Return New StringCollection.Enumerator(Me)
		End Get
	End Property


	Private Function ICollectionGetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
		' The cast works because the nested Enumerator implements both IStringEnumerator and
		' IEnumerator.
		Return DirectCast(GetEnumerator, System.Collections.IEnumerator)
	End Function


	Public Overridable Function IndexOf(ByVal value As String) As Integer Implements IStringList.IndexOf
		' Limiting the search to Count matters when looking for Nothing. Free slots past Count
		' hold Nothing and would otherwise match.
		Return System.Array.IndexOf(Me._array, value, 0, Me._count)
	End Function

	Protected Function IListIndexOf(ByVal value As Object) As Integer
		Return IndexOf(CStr(value))
	End Function

	Private Function System_Collections_IList_IndexOf(ByVal value As Object) As Integer Implements System.Collections.IList.IndexOf
		Return IListIndexOf(value)
	End Function

	Public Overridable Sub Insert(ByVal index As Integer, ByVal value As String) Implements IStringList.Insert
		If index < 0 Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
		End If
		' An index equal to Count is allowed and appends at the end.
		If index > Me._count Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument cannot exceed Count.")
		End If

		If Me._count = Me._array.Length Then

			EnsureCapacity(Me._count + 1)
		End If

		Me._version = Me._version + 1
		If index < Me._count Then

			' Runs after any growth, so the last item has a slot to move into. For example, with
			' Count 4, inserting at 1 moves items 1..3 to 2..4.
			System.Array.Copy(Me._array, index, Me._array, index + 1, Me._count - index)

		End If

		Me._array(index) = value
		Me._count = Me._count + 1

	End Sub

	Protected Sub IListInsert(ByVal index As Integer, ByVal value As Object)

		Insert(index, CStr(value))

	End Sub

	Private Sub System_Collections_IList_Insert(ByVal index As Integer, ByVal value As Object) Implements System.Collections.IList.Insert
		IListInsert(index, value)
	End Sub

	Public Shared Function [ReadOnly](ByVal collection As StringCollection) As StringCollection
		If collection Is Nothing Then
			Throw New ArgumentNullException("collection")
		End If

		' Returns a view, not a copy. Later changes to the given collection show through the
		' wrapper.
		Return New ReadOnlyList(collection)

	End Function 'ReadOnly

	''' <summary>
	''' Removes only the first match. A value that is not present leaves the list and its version
	''' unchanged.
	''' </summary>
	Public Overridable Sub Remove(ByVal value As String) Implements IStringList.Remove
		Dim index As Integer
		index = Me.IndexOf(value)
		If index >= 0 Then
			RemoveAt(index)
		End If
	End Sub

	Protected Sub IListRemove(ByVal value As Object)

		Remove(CStr(value))

	End Sub


	Private Sub System_Collections_IList_Remove(ByVal value As Object) Implements System.Collections.IList.Remove
		IListRemove(value)
	End Sub

	Public Overridable Sub RemoveAt(ByVal index As Integer) Implements IStringList.RemoveAt, System.Collections.IList.RemoveAt
		Me.ValidateIndex(index)
		Me._version = Me._version + 1

		' ValidateIndex has already ensured index < Count, so this block always runs. For example,
		' with Count 5, RemoveAt 1 copies the three items at 2..4 down to 1..3 and Count becomes
		' 4.
		If index < Me._count Then

			System.Array.Copy(Me._array, index + 1, Me._array, index, Me._count - index - 1)
			Me._count = Me._count - 1

		End If

		' Clears the slot vacated at the end so the array drops its reference to the removed
		' string.
		Me._array(Me._count) = Nothing
	End Sub

	Public Overridable Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
		If index < 0 Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
		End If
		If count < 0 Then
			Throw New ArgumentOutOfRangeException("count", count, "Argument cannot be negative.")
		End If
		' The range must end within Count. An index equal to Count with count 0 passes and returns
		' below.
		If (index + count) > Me._count Then
			Throw New ArgumentException("Arguments denote invalid range of elements.")
		End If

		If count = 0 Then
			Return
		End If
		Me._version = Me._version + 1


		' Count is lowered first, so Count - index below is the number of items after the range.
		' For example, with Count 10, RemoveRange(2, 3) makes Count 7, copies the 5 items at 5..9
		' to 2..6, and then clears 7..9.
		Me._count = Me._count - count


		If index < Me._count Then

			System.Array.Copy(Me._array, index + count, Me._array, index, Me._count - index)

		End If

		System.Array.Clear(Me._array, Me._count, count)

	End Sub 'RemoveRange

	Public Overridable Sub Reverse()
		' Zero or one item reverses to itself, so the version is not bumped.
		If Me._count <= 1 Then
			Return
		End If

		Me._version = Me._version + 1
		System.Array.Reverse(Me._array, 0, Me._count)

	End Sub

	Public Overridable Sub Reverse(ByVal index As Integer, ByVal count As Integer)
		If index < 0 Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
		End If
		If count < 0 Then
			Throw New ArgumentOutOfRangeException("count", count, "Argument cannot be negative.")
		End If
		' Same range rule as RemoveRange: index + count may not pass Count.
		If (index + count) > Me._count Then
			Throw New ArgumentException("Arguments denote invalid range of elements.")
		End If

		If count <= 1 Then
			Return
		End If
		If Me._count <= 1 Then
			Return
		End If

		Me._version = Me._version + 1
		System.Array.Reverse(Me._array, index, count)

	End Sub 'Reverse

	Public Overridable Sub Sort()
		If Me._count <= 1 Then
			Return
		End If

		Me._version = Me._version + 1
		' Only the first Count slots are sorted, so the Nothing slots past Count stay out of the
		' ordering.
		System.Array.Sort(Me._array, 0, Me._count)

	End Sub 'Sort

	Public Overridable Sub Sort(ByVal comparer As System.Collections.IComparer)
		If Me._count <= 1 Then
			Return
		End If

		Me._version = Me._version + 1
		' A comparer of Nothing makes Array.Sort use the default comparison.
		System.Array.Sort(Me._array, 0, Me._count, comparer)

	End Sub 'Sort

	Public Overridable Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
		If index < 0 Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
		End If
		If count < 0 Then
			Throw New ArgumentOutOfRangeException("count", count, "Argument cannot be negative.")
		End If
		' Same range rule as RemoveRange. A range of zero or one item returns below without a
		' version bump.
		If (index + count) > Me._count Then
			Throw New ArgumentException("Arguments denote invalid range of elements.")
		End If

		If count <= 1 Then
			Return
		End If
		If Me._count <= 1 Then
			Return
		End If

		Me._version = Me._version + 1
		System.Array.Sort(Me._array, index, count, comparer)

	End Sub 'Sort

	Public Shared Function Synchronized(ByVal collection As StringCollection) As StringCollection
		If collection Is Nothing Then
			Throw New ArgumentNullException("collection")
		End If

		' Locks on the given collection's SyncRoot, which for a plain collection is the collection
		' itself.
		Return New SyncList(collection)
	End Function


	Public Overridable Function ToArray() As String()
		' The bound is Count - 1, so the result has exactly Count items. For an empty list the
		' bound is -1 and the result is an empty array.
		Dim array(Me._count - 1) As String

		System.Array.Copy(Me._array, array, Me._count)

		Return array
	End Function


	Public Overridable Sub TrimToSize()
		' Goes through the Capacity setter. For example, a list of 5 ends with 6 slots because of
		' the array bound, and an empty list gets 17 through the zero case.
		Me.Capacity = Me._count
	End Sub
#End Region


	Public Shared Function Unique(ByVal collection As StringCollection) As StringCollection
		If collection Is Nothing Then
			Throw New ArgumentNullException("collection")
		End If

		Dim index As Integer
		' Walks from the end and compares each item's first position with its own; an earlier
		' match means a duplicate. For example, with a, b, a, IndexOf finds 0 at index 2, so it
		' throws. The check takes up to n squared comparisons.
		For index = collection.Count - 1 To 1 Step -1
			If collection.IndexOf(collection.Item(index)) < index Then
				Throw New ArgumentException("collection", "Argument cannot contain duplicate elements.")
			End If
		Next

		Return New UniqueList(collection)

	End Function


	Private Sub CheckEnumIndex(ByVal index As Integer)
		' Before the first MoveNext the enumerator index is -1, and after the last item it equals
		' Count. Both make Current throw here.
		If index < 0 OrElse index >= Me._count Then
			Throw New InvalidOperationException("Enumerator is not on a collection element.")
		End If
	End Sub


	Private Sub CheckEnumVersion(ByVal version As Integer)
		' Each change bumps the live version, so any mismatch with the enumerator's snapshot means
		' the list changed after the enumerator was made.
		If version <> Me._version Then
			Throw New InvalidOperationException("Enumerator invalidated by modification to collection.")
		End If
	End Sub


	''' <summary>
	''' arrayIndex must name an existing slot, so an empty target is rejected even when the list is
	''' empty. The slots from arrayIndex on must hold all Count items: copying Count 3 into 5 slots
	''' allows arrayIndex 0 to 2.
	''' </summary>
	Private Sub CheckTargetArray(ByVal array As Array, ByVal arrayIndex As Integer)
		If array Is Nothing Then
			Throw New ArgumentNullException("array")
		End If
		If array.Rank > 1 Then
			Throw New ArgumentException("Argument cannot be multidimensional.", "array")
		End If

		If arrayIndex < 0 Then
			Throw New ArgumentOutOfRangeException("arrayIndex", arrayIndex, "Argument cannot be negative.")
		End If

		If arrayIndex >= array.Length Then
			Throw New ArgumentException("Argument must be less than array length.", "arrayIndex")
		End If
		If Me._count > (array.Length - arrayIndex) Then
			Throw New ArgumentException("Argument section must be large enough for collection.", "array")
		End If

	End Sub 'CheckTargetArray


	Private Sub EnsureCapacity(ByVal minimum As Integer)

		Dim newCapacity As Integer
		' Doubles the current length, or uses _defaultCapacity when the array is empty.
		newCapacity = CInt(IIf(Me._array.Length = 0, _defaultCapacity, Me._array.Length * 2))

		' NOTE: we don't need to check against Int32.MaxValue
		' Array.Length shall not exceed it anyway: if no one will ever try to allocate it,
		' then no runtime should ever try to support it

		If newCapacity < minimum Then
			' The minimum wins when doubling falls short. For example, from length 17 with 40
			' needed, doubling gives 34, so 40 is used and the Capacity setter makes 41 slots.
			newCapacity = minimum
		End If

		Me.Capacity = newCapacity

	End Sub
	Private Sub ValidateIndex(ByVal index As Integer)
		' Valid indexes run from 0 to Count - 1, so an empty list rejects every index.
		If index < 0 Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument cannot be negative.")
		End If
		If index >= Me._count Then
			Throw New ArgumentOutOfRangeException("index", index, "Argument must be less than Count.")
		End If
	End Sub


	<Serializable()> Partial Private NotInheritable Class Enumerator : Implements IStringEnumerator, System.Collections.IEnumerator


		''' <summary>
		''' Records the collection's version at creation and starts before the first item. The
		''' snapshot is compared with the live version on each MoveNext and Reset and on each read
		''' of Current.
		''' </summary>
		Friend Sub New(ByVal collection As StringCollection)
			Me._collection = collection
			Me._version = collection._version
			Me._index = -1
		End Sub 'New

		Public ReadOnly Property Current() As String Implements IStringEnumerator.Current
			Get
				' The position check runs first, so reading Current before MoveNext or past the
				' end reports position rather than modification.
				Me._collection.CheckEnumIndex(Me._index)
				Me._collection.CheckEnumVersion(Me._version)
				Return Me._collection.Item(Me._index)
			End Get
		End Property


		Private ReadOnly Property System_Collections_IEnumerator_Current() As Object Implements System.Collections.IEnumerator.Current
			Get
				Return Current
			End Get
		End Property

		Public Function MoveNext() As Boolean Implements IStringEnumerator.MoveNext
			' The version is checked before stepping, so the first call after a change throws
			' instead of returning False.
			Me._collection.CheckEnumVersion(Me._version)

			' The index keeps climbing on repeated calls past the end, and each of those calls
			' still returns False.
			Me._index = Me._index + 1
			Return (Me._index < Me._collection.Count)
		End Function

		Private Function System_Collections_IEnumerator_MoveNext() As Boolean Implements System.Collections.IEnumerator.MoveNext
			Return MoveNext()
		End Function


		Public Sub Reset()
			' Refuses to rewind once the collection has changed, so a stale enumerator cannot be
			' reused.
			Me._collection.CheckEnumVersion(Me._version)
			Me._index = -1
		End Sub


		Private Sub System_Collections_IEnumerator_Reset() Implements System.Collections.IEnumerator.Reset
			Reset()
		End Sub


		Private Sub IStringEnumerator_Reset() Implements IStringEnumerator.Reset
			Reset()
		End Sub
	End Class


	<Serializable()> Partial Private NotInheritable Class ReadOnlyList : Inherits StringCollection
		''' <summary>
		''' Holds the given collection itself. Reads forward to it, while every change, including
		''' Capacity and TrimToSize, throws NotSupportedException.
		''' </summary>
		Friend Sub New(ByVal collection As StringCollection)
			MyBase.New(Tag.Default)
			Me._collection = collection
		End Sub 'New

		Protected Overrides Function InnerArray() As String()
			Return Me._collection.InnerArray()
		End Function


		Public Overrides Property Capacity() As Integer
			Get
				Return Me._collection.Capacity
			End Get
			Set(ByVal value As Integer)
				Throw New NotSupportedException("Read-only collections cannot be modified.")
			End Set
		End Property


		Public Overrides ReadOnly Property Count() As Integer
			Get
				Return Me._collection.Count
			End Get
		End Property


		''' <summary>
		''' Reports a fixed size because Add, Insert and the remove members all throw.
		''' </summary>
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
				Return Me._collection.IsSynchronized
			End Get
		End Property


		Public Overrides ReadOnly Property IsUnique() As Boolean
			Get
				Return Me._collection.IsUnique
			End Get
		End Property


		Default Public Overrides Property Item(ByVal index As Integer) As String
			Get
				Return Me._collection(index)
			End Get
			Set(ByVal Value As String)
				Throw New NotSupportedException("Read-only collections cannot be modified.")
			End Set
		End Property


		Public Overrides ReadOnly Property SyncRoot() As Object
			Get
				Return Me._collection.SyncRoot
			End Get
		End Property


		Public Overrides Function Add(ByVal value As String) As Integer
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Function 'Add


		Public Overrides Sub AddRange(ByVal collection As StringCollection)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'AddRange

		Public Overrides Sub AddRange(ByVal array() As String)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'AddRange


		Public Overrides Function BinarySearch(ByVal value As String) As Integer
			Return Me._collection.BinarySearch(value)
		End Function 'BinarySearch


		Public Overrides Sub Clear()
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'Clear


		Public Overrides Function Clone() As Object
			' Clones the wrapped list and wraps the clone, so the result stays read-only but no
			' longer follows the original.
			Return New ReadOnlyList(CType(Me._collection.Clone(), StringCollection))
		End Function 'Clone


		Public Overrides Sub CopyTo(ByVal array() As String)
			Me._collection.CopyTo(array)
		End Sub

		Public Overrides Sub CopyTo(ByVal array() As String, ByVal arrayIndex As Integer)
			Me._collection.CopyTo(array, arrayIndex)
		End Sub


		Public Overrides ReadOnly Property GetEnumerator() As IStringEnumerator
			Get
				' Hands out the wrapped list's enumerator, so its version checks follow changes
				' made directly to the wrapped list.
				Return Me._collection.GetEnumerator
			End Get
		End Property


		Public Overrides Function IndexOf(ByVal value As String) As Integer
			Return Me._collection.IndexOf(value)
		End Function 'IndexOf


		Public Overrides Sub Insert(ByVal index As Integer, ByVal value As String)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'Insert


		Public Overrides Sub Remove(ByVal value As String)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'Remove


		Public Overrides Sub RemoveAt(ByVal index As Integer)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'RemoveAt


		Public Overrides Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'RemoveRange


		Public Overrides Sub Reverse()
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'Reverse

		Public Overrides Sub Reverse(ByVal index As Integer, ByVal count As Integer)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub


		Public Overrides Sub Sort()
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub 'Sort


		Public Overrides Sub Sort(ByVal comparer As System.Collections.IComparer)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub


		Public Overrides Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub


		Public Overrides Function ToArray() As String()
			Return Me._collection.ToArray()
		End Function


		Public Overrides Sub TrimToSize()
			Throw New NotSupportedException("Read-only collections cannot be modified.")
		End Sub

	End Class


	<Serializable()> Partial Private NotInheritable Class SyncList : Inherits StringCollection
		''' <summary>
		''' Takes the lock object from the wrapped collection once. Each forwarded call holds it, so
		''' a SyncLock on the same SyncRoot elsewhere excludes these calls.
		''' </summary>
		Friend Sub New(ByVal collection As StringCollection)
			MyBase.New(Tag.Default)
			Me._root = collection.SyncRoot
			Me._collection = collection
		End Sub 'New


		Protected Overrides Function InnerArray() As String()
			SyncLock Me._root
				Return Me._collection.InnerArray()
			End SyncLock
		End Function


		Public Overrides Property Capacity() As Integer
			Get
				SyncLock Me._root
					Return Me._collection.Capacity
				End SyncLock
			End Get
			Set(ByVal value As Integer)
				SyncLock Me._root
					Me._collection.Capacity = value
				End SyncLock
			End Set
		End Property


		Public Overrides ReadOnly Property Count() As Integer
			Get
				SyncLock Me._root
					Return Me._collection.Count
				End SyncLock
			End Get
		End Property


		Public Overrides ReadOnly Property IsFixedSize() As Boolean
			Get
				Return Me._collection.IsFixedSize
			End Get
		End Property


		Public Overrides ReadOnly Property IsReadOnly() As Boolean
			Get
				Return Me._collection.IsReadOnly
			End Get
		End Property


		Public Overrides ReadOnly Property IsSynchronized() As Boolean
			Get
				Return True
			End Get
		End Property


		Public Overrides ReadOnly Property IsUnique() As Boolean
			Get
				Return Me._collection.IsUnique
			End Get
		End Property


		Default Public Overrides Property Item(ByVal index As Integer) As String
			Get
				SyncLock Me._root
					Return Me._collection(index)
				End SyncLock
			End Get
			Set(ByVal Value As String)
				SyncLock Me._root
					Me._collection(index) = Value
				End SyncLock
			End Set
		End Property


		Public Overrides ReadOnly Property SyncRoot() As Object
			Get
				' Returns the shared lock object, so wrapping this wrapper again with Synchronized
				' locks on the same object.
				Return Me._root
			End Get
		End Property


		Public Overrides Function Add(ByVal value As String) As Integer
			SyncLock Me._root
				Return Me._collection.Add(value)
			End SyncLock
		End Function


		Public Overrides Sub AddRange(ByVal collection As StringCollection)
			SyncLock Me._root
				Me._collection.AddRange(collection)
			End SyncLock
		End Sub

		Public Overrides Sub AddRange(ByVal array() As String)

			SyncLock Me._root
				Me._collection.AddRange(array)
			End SyncLock

		End Sub


		Public Overrides Function BinarySearch(ByVal value As String) As Integer
			SyncLock Me._root
				Return Me._collection.BinarySearch(value)
			End SyncLock
		End Function


		Public Overrides Sub Clear()
			SyncLock Me._root
				Me._collection.Clear()
			End SyncLock
		End Sub


		Public Overrides Function Clone() As Object
			SyncLock Me._root
				' When the wrapped list is a plain collection, its clone is its own SyncRoot, so
				' the new wrapper does not share this wrapper's lock.
				Return New SyncList(CType(Me._collection.Clone(), StringCollection))
			End SyncLock
		End Function


		Public Overrides Sub CopyTo(ByVal array() As String)
			SyncLock Me._root
				Me._collection.CopyTo(array)
			End SyncLock
		End Sub

		Public Overrides Sub CopyTo(ByVal array() As String, ByVal arrayIndex As Integer)
			SyncLock Me._root
				Me._collection.CopyTo(array, arrayIndex)
			End SyncLock
		End Sub

		Public Overrides ReadOnly Property GetEnumerator() As IStringEnumerator
			Get
				' Only creating the enumerator is locked. MoveNext and Current run outside the
				' lock.
				SyncLock Me._root
					Return Me._collection.GetEnumerator
				End SyncLock
			End Get
		End Property


		Public Overrides Function IndexOf(ByVal value As String) As Integer
			SyncLock Me._root
				Return Me._collection.IndexOf(value)
			End SyncLock
		End Function


		Public Overrides Sub Insert(ByVal index As Integer, ByVal value As String)
			SyncLock Me._root
				Me._collection.Insert(index, value)
			End SyncLock
		End Sub

		Public Overrides Sub Remove(ByVal value As String)
			SyncLock Me._root
				Me._collection.Remove(value)
			End SyncLock
		End Sub
		Public Overrides Sub RemoveAt(ByVal index As Integer)
			SyncLock Me._root
				Me._collection.RemoveAt(index)
			End SyncLock
		End Sub

		Public Overrides Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
			SyncLock Me._root
				Me._collection.RemoveRange(index, count)
			End SyncLock
		End Sub


		Public Overrides Sub Reverse()
			SyncLock Me._root
				Me._collection.Reverse()
			End SyncLock
		End Sub

		Public Overrides Sub Reverse(ByVal index As Integer, ByVal count As Integer)
			SyncLock Me._root
				Me._collection.Reverse(index, count)
			End SyncLock
		End Sub


		Public Overrides Sub Sort()
			SyncLock Me._root
				Me._collection.Sort()
			End SyncLock
		End Sub


		Public Overrides Sub Sort(ByVal comparer As System.Collections.IComparer)
			SyncLock Me._root
				Me._collection.Sort(comparer)
			End SyncLock
		End Sub


		Public Overrides Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
			SyncLock Me._root
				Me._collection.Sort(index, count, comparer)
			End SyncLock
		End Sub


		Public Overrides Function ToArray() As String()
			SyncLock Me._root
				Return Me._collection.ToArray()
			End SyncLock
		End Function


		Public Overrides Sub TrimToSize()
			SyncLock Me._root
				Me._collection.TrimToSize()
			End SyncLock
		End Sub

	End Class


	<Serializable()> Partial Private NotInheritable Class UniqueList : Inherits StringCollection
		''' <summary>
		''' Holds the given collection itself. Add, Insert, AddRange and the Item setter reject
		''' values already present, while removals, sorting and reversal forward unchanged. Changes
		''' made straight to the held collection skip these checks.
		''' </summary>
		Friend Sub New(ByVal collection As StringCollection)
			MyBase.New(Tag.Default)
			Me._collection = collection
		End Sub


		Protected Overrides Function InnerArray() As String()
			Return Me._collection.InnerArray()
		End Function


		Public Overrides Property Capacity() As Integer
			Get
				Return Me._collection.Capacity
			End Get
			Set(ByVal value As Integer)
				Me._collection.Capacity = value
			End Set
		End Property


		Public Overrides ReadOnly Property Count() As Integer
			Get
				Return Me._collection.Count
			End Get
		End Property


		Public Overrides ReadOnly Property IsFixedSize() As Boolean
			Get
				Return Me._collection.IsFixedSize
			End Get
		End Property


		Public Overrides ReadOnly Property IsReadOnly() As Boolean
			Get
				Return Me._collection.IsReadOnly
			End Get
		End Property


		Public Overrides ReadOnly Property IsSynchronized() As Boolean
			Get
				Return Me._collection.IsSynchronized
			End Get
		End Property


		Public Overrides ReadOnly Property IsUnique() As Boolean
			Get
				' Always True for this wrapper. The shared Unique function rejects lists with
				' duplicates before constructing it.
				Return True
			End Get
		End Property


		Default Public Overrides Property Item(ByVal index As Integer) As String
			Get
				Return Me._collection.Item(index)
			End Get
			Set(ByVal Value As String)
				' The index lets a slot be given the value it already holds. For example, in a, b,
				' setting item 1 to b passes, but setting it to a throws.
				Me.CheckUnique(index, Value)
				Me._collection.Item(index) = Value
			End Set
		End Property


		Public Overrides ReadOnly Property SyncRoot() As Object
			Get
				Return Me._collection.SyncRoot
			End Get
		End Property


		Public Overrides Function Add(ByVal value As String) As Integer
			' Checked before forwarding, so a duplicate leaves the wrapped list and its version
			' unchanged.
			CheckUnique(value)
			Return Me._collection.Add(value)
		End Function 'Add


		Public Overrides Sub AddRange(ByVal collection As StringCollection)
			' A Nothing collection makes Unique throw ArgumentNullException, and duplicates among
			' the given values make it throw ArgumentException.
			Dim value As String
			' Every value is checked against the list and the others given before anything is
			' added, so a duplicate leaves the wrapped list unchanged.
			Unique(collection)
			For Each value In collection
				CheckUnique(value)
			Next

			Me._collection.AddRange(collection)

		End Sub 'AddRange

		Public Overrides Sub AddRange(ByVal array() As String)
			Dim value As String
			' Every value is checked against the list and the others given before anything is
			' added, so a duplicate leaves the wrapped list unchanged.
			Unique(New StringCollection(array))
			For Each value In array
				CheckUnique(value)
			Next

			Me._collection.AddRange(array)

		End Sub


		Public Overrides Function BinarySearch(ByVal value As String) As Integer
			Return Me._collection.BinarySearch(value)
		End Function 'BinarySearch


		Public Overrides Sub Clear()
			Me._collection.Clear()
		End Sub 'Clear


		Public Overrides Function Clone() As Object
			' Clones the wrapped list and wraps the clone, so the copy keeps rejecting duplicates.
			Return New UniqueList(CType(Me._collection.Clone(), StringCollection))
		End Function 'Clone


		Public Overrides Sub CopyTo(ByVal array() As String)
			Me._collection.CopyTo(array)
		End Sub

		Public Overrides Sub CopyTo(ByVal array() As String, ByVal arrayIndex As Integer)
			Me._collection.CopyTo(array, arrayIndex)
		End Sub


		Public Overrides ReadOnly Property GetEnumerator() As IStringEnumerator
			Get
				Return Me._collection.GetEnumerator
			End Get
		End Property


		Public Overrides Function IndexOf(ByVal value As String) As Integer
			Return Me._collection.IndexOf(value)
		End Function 'IndexOf


		Public Overrides Sub Insert(ByVal index As Integer, ByVal value As String)
			' The duplicate check runs before the wrapped Insert validates the index, so a
			' duplicate with a bad index raises NotSupportedException.
			CheckUnique(value)
			Me._collection.Insert(index, value)
		End Sub


		Public Overrides Sub Remove(ByVal value As String)
			Me._collection.Remove(value)
		End Sub 'Remove


		Public Overrides Sub RemoveAt(ByVal index As Integer)
			Me._collection.RemoveAt(index)
		End Sub


		Public Overrides Sub RemoveRange(ByVal index As Integer, ByVal count As Integer)
			Me._collection.RemoveRange(index, count)
		End Sub


		Public Overrides Sub Reverse()
			Me._collection.Reverse()
		End Sub 'Reverse


		Public Overrides Sub Reverse(ByVal index As Integer, ByVal count As Integer)
			Me._collection.Reverse(index, count)
		End Sub


		Public Overrides Sub Sort()
			Me._collection.Sort()
		End Sub 'Sort


		Public Overrides Sub Sort(ByVal comparer As System.Collections.IComparer)
			Me._collection.Sort(comparer)
		End Sub


		Public Overrides Sub Sort(ByVal index As Integer, ByVal count As Integer, ByVal comparer As System.Collections.IComparer)
			Me._collection.Sort(index, count, comparer)
		End Sub


		Public Overrides Function ToArray() As String()
			Return Me._collection.ToArray()
		End Function


		Public Overrides Sub TrimToSize()
			Me._collection.TrimToSize()
		End Sub


		Private Sub CheckUnique(ByVal value As String)
			' Uses this wrapper's IndexOf, which searches the wrapped list.
			If IndexOf(value) >= 0 Then
				Throw New NotSupportedException("Unique collections cannot contain duplicate elements.")
			End If
		End Sub


		Private Sub CheckUnique(ByVal index As Integer, ByVal value As String)
			Dim current As Integer
			' Only a match at a different index counts as a duplicate. A match at the target index
			' is the slot being overwritten.
			current = IndexOf(value)
			If current >= 0 AndAlso current <> index Then
				Throw New NotSupportedException("Unique collections cannot contain duplicate elements.")
			End If
		End Sub
	End Class
End Class 'StringCollection
