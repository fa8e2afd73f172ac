''' <summary>
''' Typed enumerator over ShippingMethod values: advance, read Current, or restart.
''' </summary>
Public Interface IShippingMethodEnumerator
    
    ReadOnly Property Current As ShippingMethod

    Function MoveNext() As Boolean

    Sub Reset()
    
End Interface
