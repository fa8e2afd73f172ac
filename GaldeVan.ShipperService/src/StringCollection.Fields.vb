''' <summary>
''' The fields of StringCollection and of its enumerator and wrappers.
''' </summary>
Partial Public Class StringCollection

	''' <summary>
	''' Marks the constructor that the wrappers use.
	''' </summary>
	Private Enum Tag
		[Default]
	End Enum

	''' <summary>
	''' The length an empty array grows to; the same 17 slots that New() starts with.
	''' </summary>
	Private Shared _defaultCapacity As Integer = 17

	Private _array As String()
	Private _count As Integer
	Private _version As Integer

	Partial Private NotInheritable Class Enumerator
		Private _collection As StringCollection
		Private _version As Integer
		Private _index As Integer
	End Class

	Partial Private NotInheritable Class ReadOnlyList
		Private _collection As StringCollection
	End Class

	Partial Private NotInheritable Class SyncList
		Private _collection As StringCollection
		Private _root As Object
	End Class

	Partial Private NotInheritable Class UniqueList
		Private _collection As StringCollection
	End Class

End Class
