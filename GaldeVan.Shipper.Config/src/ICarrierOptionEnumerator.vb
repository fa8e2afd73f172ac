''' <summary>
''' Enumerator contract yielding typed CarrierOption items rather than Object.
''' </summary>
Public Interface ICarrierOptionEnumerator

#Region "Methods"

    Function MoveNext() As Boolean
    Sub Reset()

#End Region

#Region "Properties"

    ReadOnly Property Current() As CarrierOption

#End Region

End Interface
