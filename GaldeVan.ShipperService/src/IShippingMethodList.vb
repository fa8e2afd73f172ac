''' <summary>
''' Typed list of ShippingMethod items: add, insert, search, remove and clear, plus CopyTo inherited
''' from IShippingMethodInterface.
''' </summary>
Public Interface IShippingMethodList
	Inherits IShippingMethodInterface

    Function Add(ByVal value As ShippingMethod) As Integer

    Sub Clear

    Function Contains(ByVal value As ShippingMethod) As Boolean

    Function IndexOf(ByVal value As ShippingMethod) As Integer

    Sub Insert(ByVal index As Integer, ByVal value As ShippingMethod)

    Sub Remove(ByVal value As ShippingMethod)

    Sub RemoveAt(ByVal index As Integer)

End Interface
