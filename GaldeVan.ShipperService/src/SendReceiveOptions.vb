' Holds the switches for a send/receive run. These are a drop-shipper filter collection, a style
' string, and flags for customer email, address updates and payment-status updates. Every flag
' starts False and the style starts empty.
Imports System.Collections.Specialized

Partial Public Class SendReceiveOptions

	Private _sendCustomerEmail As Boolean = False
	Private _style As String = String.Empty
	Private _updateCustomerAddress As Boolean = False
	Private _updatePaymentStatus As Boolean = False
	
	Public Sub New()
		
		' Created here so a new instance exposes an empty collection. Callers add filters to it in
		' place, because the property has no setter.
		_dropShipperFilters = New StringCollection
		
	End Sub
	
	Public ReadOnly Property DropShipperFilters As StringCollection
		
		Get
			Return _dropShipperFilters
		End Get
		
	End Property
	
	Public Property SendCustomerEmail As Boolean
		
		Get
			Return _sendCustomerEmail
		End Get
		
		Set(ByVal Value As Boolean)
			
			_sendCustomerEmail = Value
			
		End Set
		
	End Property
		
	Public Property Style As String
		
		Get
			Return _style
		End Get
		
		Set(ByVal Value As String)
			
			_style = Value
			
		End Set
		
	End Property
	
	Public Property UpdateCustomerAddress As Boolean
		
		Get
			Return _updateCustomerAddress
		End Get
		
		Set(ByVal Value As Boolean)
			
			_updateCustomerAddress = Value
			
		End Set
		
	End Property
	
	Public Property UpdatePaymentStatus As Boolean
		
		Get
			Return _updatePaymentStatus
		End Get
		
		Set(ByVal Value As Boolean)
			
			_updatePaymentStatus = Value
			
		End Set
		
	End Property

End Class
