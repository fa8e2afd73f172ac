Imports GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' Event arguments carrying a store name and five ShipmentKeyCollections: deleted, new and changed
''' shipments, and deleted and new conflicts.
''' </summary>
Public Class StoreDataChangedEventArgs
	Inherits EventArgs

	Private _storename As String
	Public Property Storename() As String
		Get
			Return _storename
		End Get
		Set(ByVal value As String)
			_storename = value
		End Set
	End Property

	Private _deletedConflicts As ShipmentKeyCollection
	Public Property DeletedConflicts() As ShipmentKeyCollection
		Get
			Return _deletedConflicts
		End Get
		Set(ByVal value As ShipmentKeyCollection)
			_deletedConflicts = value
		End Set
	End Property

	Private _newConflicts As ShipmentKeyCollection
	Public Property NewConflicts() As ShipmentKeyCollection
		Get
			Return _newConflicts
		End Get
		Set(ByVal value As ShipmentKeyCollection)
			_newConflicts = value
		End Set
	End Property

	Private _deletedShipments As ShipmentKeyCollection
	Public Property DeletedShipments() As ShipmentKeyCollection
		Get
			Return _deletedShipments
		End Get
		Set(ByVal value As ShipmentKeyCollection)
			_deletedShipments = value
		End Set
	End Property

	Private _newShipments As ShipmentKeyCollection
	Public Property NewShipments() As ShipmentKeyCollection
		Get
			Return _newShipments
		End Get
		Set(ByVal value As ShipmentKeyCollection)
			_newShipments = value
		End Set
	End Property

	Private _changedShipments As ShipmentKeyCollection
	Public Property ChangedShipments() As ShipmentKeyCollection
		Get
			Return _changedShipments
		End Get
		Set(ByVal value As ShipmentKeyCollection)
			_changedShipments = value
		End Set
	End Property

	''' <summary>
	''' Leaves the store name and every collection as Nothing, so readers must check each property
	''' before use.
	''' </summary>
	Public Sub New()
		MyBase.New()
	End Sub

	''' <summary>
	''' The parameter order differs from the field assignments below: the shipments (deleted, new,
	''' changed) come before the conflicts (deleted, new), so positional calls must follow this
	''' order. Nothing is accepted for any argument.
	''' </summary>
	Public Sub New(ByVal storename As String, ByVal deletedShipments As ShipmentKeyCollection, _
			ByVal newShipments As ShipmentKeyCollection, ByVal changedShipments As ShipmentKeyCollection, _
			ByVal deletedConflicts As ShipmentKeyCollection, ByVal newConflicts As ShipmentKeyCollection)
		_storename = storename
		_deletedConflicts = deletedConflicts
		_newConflicts = newConflicts
		_deletedShipments = deletedShipments
		_newShipments = newShipments
		_changedShipments = changedShipments
	End Sub

End Class
