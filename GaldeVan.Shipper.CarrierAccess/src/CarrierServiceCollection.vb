''' <summary>
''' The services of one carrier in the order they were added. Names and codes are matched
''' ignoring case, so GetName, GetCode and Item find "ground" as "Ground".
''' </summary>
Public Class CarrierServiceCollection
    Implements ICarrierServiceList, IEnumerable

    Private _list As New ArrayList

    ''' <summary>
    ''' The service with this display name, or Nothing when the carrier has none.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal name As String) As CarrierService
        Get
            For Each service As CarrierService In _list
                If String.Compare(service.Name, name, True) = 0 Then
                    Return service
                End If
            Next
            Return Nothing
        End Get
    End Property

    ''' <summary>
    ''' The display name of a carrier code, or String.Empty when the code is unknown.
    ''' </summary>
    Public Function GetName(ByVal code As String) As String
        For Each service As CarrierService In _list
            If String.Compare(service.Code, code, True) = 0 Then
                Return service.Name
            End If
        Next
        Return String.Empty
    End Function

    ''' <summary>
    ''' The carrier code of a display name, or String.Empty when the name is unknown.
    ''' </summary>
    Public Function GetCode(ByVal name As String) As String
        Dim service As CarrierService = Item(name)
        If service Is Nothing Then
            Return String.Empty
        End If
        Return service.Code
    End Function

    Public Function Add(ByVal value As CarrierService) As Integer Implements ICarrierServiceList.Add
        Return _list.Add(value)
    End Function

    Public Function Add(ByVal name As String, ByVal code As String) As Integer Implements ICarrierServiceList.Add
        Return _list.Add(New CarrierService(name, code))
    End Function

    Public Sub Clear() Implements ICarrierServiceList.Clear
        _list.Clear()
    End Sub

    Public Function Contains(ByVal value As CarrierService) As Boolean Implements ICarrierServiceList.Contains
        Return _list.Contains(value)
    End Function

    Public Function IndexOf(ByVal value As CarrierService) As Integer Implements ICarrierServiceList.IndexOf
        Return _list.IndexOf(value)
    End Function

    Public Sub Insert(ByVal index As Integer, ByVal value As CarrierService) Implements ICarrierServiceList.Insert
        _list.Insert(index, value)
    End Sub

    Public Sub Remove(ByVal value As CarrierService) Implements ICarrierServiceList.Remove
        _list.Remove(value)
    End Sub

    Public Sub RemoveAt(ByVal index As Integer) Implements ICarrierServiceList.RemoveAt
        _list.RemoveAt(index)
    End Sub

    Public Sub CopyTo(ByVal array As CarrierService(), ByVal arrayIndex As Integer) Implements ICarrierServiceInterface.CopyTo
        _list.CopyTo(array, arrayIndex)
    End Sub

    Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
        Return _list.GetEnumerator()
    End Function

End Class
