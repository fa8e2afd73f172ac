''' <summary>
''' Pairs a carrier service's display name with its code; both are plain read-write strings, and the
''' two-argument constructor takes the name first, then the code, matching ICarrierServiceList.Add.
''' </summary>
Public Class CarrierService

#Region " Properties "
    Private _code As String
    Public Property Code() As String
        Get
            Return _code
        End Get
        Set(ByVal Value As String)
            _code = Value
        End Set
    End Property


    Private _name As String
    Public Property Name() As String
        Get
            Return _name
        End Get
        Set(ByVal Value As String)
            _name = Value
        End Set
    End Property

#End Region

    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal name As String, ByVal code As String)
        Me.New()
        Me._code = code
        Me._name = name
    End Sub
End Class
