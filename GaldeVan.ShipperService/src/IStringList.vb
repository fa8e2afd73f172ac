''' <summary>
''' Typed list of String items: add, insert, search, remove and clear, plus CopyTo inherited from
''' IStringInterface.
''' </summary>
Public Interface IStringList
	Inherits IStringInterface

    Function Add(ByVal value As String) As Integer

    Sub Clear

    Function Contains(ByVal value As String) As Boolean

    Function IndexOf(ByVal value As String) As Integer

    Sub Insert(ByVal index As Integer, ByVal value As String)

    Sub Remove(ByVal value As String)

    Sub RemoveAt(ByVal index As Integer)

End Interface
