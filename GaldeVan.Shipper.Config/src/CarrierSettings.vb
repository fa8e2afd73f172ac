''' <summary>
''' Groups a carrier identifier string, an enabled flag, a scale flag and a list of CarrierOption
''' name/value pairs, and can produce a copy that shares no option objects with the original.
''' </summary>
Public Class CarrierSettings
    Implements ICloneable

#Region "Constructors"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal guid As String)
        MyBase.New()
        Me.Guid = guid
    End Sub

#End Region

#Region "Public Properties"

    Public Property Enabled() As Boolean
        Get
            Return _enabled
        End Get
        Set(ByVal Value As Boolean)
            _enabled = Value
        End Set
    End Property
    Private _enabled As Boolean = False

    Public Property Guid() As String
        Get
            Return _guid
        End Get
        Set(ByVal Value As String)
            _guid = Value
        End Set
    End Property
    Private _guid As String = String.Empty

    ''' <summary>
    ''' Read-only, so the collection created with the object is kept for its whole life and callers
    ''' change its contents rather than replace it.
    ''' </summary>
    Public ReadOnly Property Options() As CarrierOptionCollection
        Get
            Return _options
        End Get
    End Property
    Private _options As New CarrierOptionCollection

    Public Property ScaleInUse() As Boolean
        Get
            Return _scaleInUse
        End Get
        Set(ByVal Value As Boolean)
            _scaleInUse = Value
        End Set
    End Property
    Private _scaleInUse As Boolean = False

#End Region

#Region "Implementation of ICloneable"

    ''' <summary>
    ''' Guid goes through the constructor, then each option is rebuilt as a new CarrierOption in
    ''' enumeration order, so editing the copy's options never touches this instance's objects.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim copy As New CarrierSettings(Me.Guid)

        copy.Enabled = Me.Enabled

        Dim opt As CarrierOption
        For Each opt In Me.Options
            copy.Options.Add(New CarrierOption(opt.Name, opt.Value))
        Next

        copy.ScaleInUse = Me.ScaleInUse

        Return copy
    End Function

#End Region

End Class
