''' <summary>
''' A list of ShippingMethod, the IShippingMethodList that the store adapters (BVC2004, StoreFront7) fill in
''' GetShippingMethods. Contains and IndexOf use ShippingMethod's own equality; Sort uses its
''' IComparable order (carrier, then method).
''' </summary>
<Serializable()> Public Class ShippingMethodCollection
    Implements IShippingMethodList

    Private _list As New ArrayList

    Public ReadOnly Property Count() As Integer
        Get
            Return _list.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As ShippingMethod
        Get
            Return DirectCast(_list(index), ShippingMethod)
        End Get
    End Property

    Public Function Add(ByVal value As ShippingMethod) As Integer Implements IShippingMethodList.Add
        Return _list.Add(value)
    End Function

    Public Sub Clear() Implements IShippingMethodList.Clear
        _list.Clear()
    End Sub

    Public Function Contains(ByVal value As ShippingMethod) As Boolean Implements IShippingMethodList.Contains
        Return _list.Contains(value)
    End Function

    Public Sub CopyTo(ByVal array() As ShippingMethod, ByVal arrayIndex As Integer) Implements IShippingMethodInterface.CopyTo
        _list.CopyTo(array, arrayIndex)
    End Sub

    Public Function IndexOf(ByVal value As ShippingMethod) As Integer Implements IShippingMethodList.IndexOf
        Return _list.IndexOf(value)
    End Function

    ''' <summary>
    ''' The index of the first method with this method name (ignoring case, as ShippingMethod
    ''' compares names), or -1.
    ''' </summary>
    Public Function IndexOfMethod(ByVal method As String) As Integer
        For i As Integer = 0 To _list.Count - 1
            If String.Compare(Item(i).Method, method, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then Return i
        Next
        Return -1
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As ShippingMethod) Implements IShippingMethodList.Insert
        _list.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As ShippingMethod) Implements IShippingMethodList.Remove
        _list.Remove(value)
    End Sub

    Public Sub RemoveAt(ByVal index As Integer) Implements IShippingMethodList.RemoveAt
        _list.RemoveAt(index)
    End Sub

    Public Sub Sort()
        _list.Sort()
    End Sub

    Public Function ToArray() As ShippingMethod()
        Return DirectCast(_list.ToArray(GetType(ShippingMethod)), ShippingMethod())
    End Function
End Class
