' Stores default carrier and service identifiers plus a set of on/off flags, and raises
' OptionChanged when certain flags actually change value. MovePending combines four of the flags
' into one answer. Clone produces an independent instance by copying every value through the
' public setters. The stored values are not checked against each other, so any combination of
' flags can be set.
Option Explicit On
Option Strict On

Public Class AutoProcessOptions
    Implements System.ICloneable

#Region "Properties"

    Public Property DefaultCarrierGuid() As String
        Get
            Return _defaultCarrierGuid
        End Get
        Set(ByVal Value As String)
            _defaultCarrierGuid = Value
        End Set
    End Property
    ''' <summary>
    ''' Starts empty; the setter stores any string, Nothing included, and raises no OptionChanged.
    ''' </summary>
    Private _defaultCarrierGuid As String = String.Empty

    Public Property DefaultServiceCode() As String
        Get
            Return _defaultServiceCode
        End Get
        Set(ByVal Value As String)
            _defaultServiceCode = Value
        End Set
    End Property
    Private _defaultServiceCode As String = String.Empty

    Public Property InsureShipment() As Boolean
        Get
            Return _insureShipment
        End Get
        Set(ByVal Value As Boolean)
            _insureShipment = Value
        End Set
    End Property
    ''' <summary>
    ''' True by default, as are UpdatePaymentStatus and NotifyRecipient; every other flag starts
    ''' False.
    ''' </summary>
    Private _insureShipment As Boolean = True

#End Region

#Region "Move options"

    ''' <summary>
    ''' True when at least one of the paid or pending order and backorder flags is set.
    ''' MoveAllMethods is not part of the test, so with only that flag set the result is False.
    ''' </summary>
    Public Function MovePending() As Boolean
        Return Me.MovePaidOrders Or _
            Me.MovePaidBackorders Or _
            Me.MovePendingOrders Or _
            Me.MovePendingBackorders
    End Function

    Public Property MoveAllMethods() As Boolean
        Get
            Return _moveAllMethods
        End Get
        Set(ByVal Value As Boolean)
            ' The comparison means that assigning the current value again raises nothing; the
            ' other move flags, UpdatePaymentStatus and SendCustomerEmail follow the same pattern.
            If _moveAllMethods <> Value Then
                _moveAllMethods = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _moveAllMethods As Boolean = False

    Public Property MovePaidOrders() As Boolean
        Get
            Return _movePaidOrders
        End Get
        Set(ByVal Value As Boolean)
            If _movePaidOrders <> Value Then
                _movePaidOrders = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _movePaidOrders As Boolean = False

    Public Property MovePendingOrders() As Boolean
        Get
            Return _movePendingOrders
        End Get
        Set(ByVal Value As Boolean)
            If _movePendingOrders <> Value Then
                _movePendingOrders = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _movePendingOrders As Boolean = False

    Public Property MovePaidBackorders() As Boolean
        Get
            Return _movePaidBackorders
        End Get
        Set(ByVal Value As Boolean)
            If _movePaidBackorders <> Value Then
                _movePaidBackorders = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _movePaidBackorders As Boolean = False

    Public Property MovePendingBackorders() As Boolean
        Get
            Return _movePendingBackorders
        End Get
        Set(ByVal Value As Boolean)
            If _movePendingBackorders <> Value Then
                _movePendingBackorders = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _movePendingBackorders As Boolean = False

#End Region

#Region "Update options"

    Public Property UpdatePaymentStatus() As Boolean
        Get
            Return _updatePaymentStatus
        End Get
        Set(ByVal Value As Boolean)
            If _updatePaymentStatus <> Value Then
                _updatePaymentStatus = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _updatePaymentStatus As Boolean = True

#End Region

#Region "Notify options"

    Public Property NotifyRecipient() As Boolean
        Get
            Return _notifyRecipient
        End Get
        Set(ByVal Value As Boolean)
            ' This setter and UpdateCustomerAddress's store without raising OptionChanged, so
            ' handlers are not told when these two flags change.
            _notifyRecipient = Value
        End Set
    End Property
    Private _notifyRecipient As Boolean = True

    Public Property SendCustomerEmail() As Boolean
        Get
            Return _sendCustomerEmail
        End Get
        Set(ByVal Value As Boolean)
            If _sendCustomerEmail <> Value Then
                _sendCustomerEmail = Value
                RaiseEvent OptionChanged(Me, EventArgs.Empty)
            End If
        End Set
    End Property
    Private _sendCustomerEmail As Boolean = False

    Public Property UpdateCustomerAddress() As Boolean
        Get
            Return _updateCustomerAddress
        End Get
        Set(ByVal Value As Boolean)
            _updateCustomerAddress = Value
        End Set
    End Property
    Private _updateCustomerAddress As Boolean = False

#End Region

#Region "Events"

    ''' <summary>
    ''' Raised with EventArgs.Empty, so a handler learns only that some flag changed, not which one,
    ''' and has to reread the properties it needs.
    ''' </summary>
    Public Event OptionChanged As EventHandler

#End Region

#Region "Implements ICloneable"

    ''' <summary>
    ''' The copy starts with no OptionChanged handlers, so the RaiseEvent calls made by its setters
    ''' reach nobody, and the original's subscribers are not carried over.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim copy As New AutoProcessOptions

        copy.DefaultCarrierGuid = Me.DefaultCarrierGuid
        copy.DefaultServiceCode = Me.DefaultServiceCode
        copy.InsureShipment = Me.InsureShipment
        copy.MoveAllMethods = Me.MoveAllMethods
        copy.MovePaidBackorders = Me.MovePaidBackorders
        copy.MovePaidOrders = Me.MovePaidOrders
        copy.MovePendingBackorders = Me.MovePendingBackorders
        copy.MovePendingOrders = Me.MovePendingOrders
        copy.NotifyRecipient = Me.NotifyRecipient
        copy.SendCustomerEmail = Me.SendCustomerEmail
        copy.UpdateCustomerAddress = Me.UpdateCustomerAddress
        copy.UpdatePaymentStatus = Me.UpdatePaymentStatus

        Return copy
    End Function

#End Region

End Class
