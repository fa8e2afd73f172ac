Imports System.Data
Imports GaldeVan.Shipper.DataAccess.ShipperService

''' <summary>
''' Identifies a shipment by store name, store shipment ID and backorder flag; equality and hashing
''' ignore the case of both strings, so instances work as hash table keys.
''' </summary>
Public Class ShipmentKey
	Private _storeShipmentID As String
	Private _shipmentIsBackorder As Boolean
	Private _storename As String

	Public Sub New(ByVal shipment As ShipperDataset.ShipmentsRow)
		Me.New(shipment.StoreName, shipment.StoreShipmentID, shipment.ShipmentIsBackorder)
	End Sub

	Public Sub New(ByVal row As DataRow)
		' Convert.ToString turns DBNull into an empty string, but Convert.ToBoolean throws
		' InvalidCastException on DBNull, so the backorder column must hold a value.
		Me.New(Convert.ToString(row("Storename")), Convert.ToString(row("StoreShipmentID")), Convert.ToBoolean(row("ShipmentIsBackorder")))
	End Sub

	Public Sub New(ByVal storename As String, ByVal storeShipmentID As String, ByVal shipmentIsBackorder As Boolean)
		_storename = storename
		_storeShipmentID = storeShipmentID
		_shipmentIsBackorder = shipmentIsBackorder
	End Sub

	''' <summary>
	''' Used for untyped values such as DataRow fields; String arguments bind to the String overload
	''' instead.
	''' </summary>
	Public Sub New(ByVal storename As Object, ByVal storeShipmentID As Object, ByVal shipmentIsBackorder As Object)
		Me.New(Convert.ToString(storename), Convert.ToString(storeShipmentID), Convert.ToBoolean(shipmentIsBackorder))
	End Sub

	Public Property ShipmentIsBackorder() As Boolean
		Get
			Return _shipmentIsBackorder
		End Get
		Set(ByVal value As Boolean)
			_shipmentIsBackorder = value
		End Set
	End Property

	Public Property Storename() As String
		Get
			Return _storename
		End Get
		Set(ByVal value As String)
			_storename = value
		End Set
	End Property

	Public Property StoreShipmentID() As String
		Get
			Return _storeShipmentID
		End Get
		Set(ByVal value As String)
			_storeShipmentID = value
		End Set
	End Property

	Public Overrides Function Equals(ByVal obj As Object) As Boolean
		Return TypeOf obj Is ShipmentKey AndAlso Me.Equals(DirectCast(obj, ShipmentKey))
	End Function

	''' <summary>
	''' Precondition: key is not Nothing. Equals(Object) filters out Nothing because TypeOf Nothing
	''' Is ShipmentKey is False.
	''' </summary>
	Public Overloads Function Equals(ByVal key As ShipmentKey) As Boolean
		If Me.ShipmentIsBackorder = key.ShipmentIsBackorder AndAlso _
				String.Compare(Me.Storename, key.Storename, True, System.Globalization.CultureInfo.InvariantCulture) = 0 AndAlso _
				String.Compare(Me.StoreShipmentID, key.StoreShipmentID, True, System.Globalization.CultureInfo.InvariantCulture) = 0 Then
			Return True
		Else
			Return False
		End If
	End Function

	''' <summary>
	''' Hashes the strings with the same invariant, case-insensitive rule that Equals uses, so keys
	''' 'Shop'/'A1' and 'SHOP'/'a1' hash alike; a Nothing string contributes 0.
	''' </summary>
	Public Overrides Function GetHashCode() As Integer
		Return HashPart(Me.Storename) Xor HashPart(Me.StoreShipmentID) Xor Me.ShipmentIsBackorder.GetHashCode()
	End Function

	Private Shared Function HashPart(ByVal value As String) As Integer
		If value Is Nothing Then Return 0
		Return StringComparer.InvariantCultureIgnoreCase.GetHashCode(value)
	End Function

	''' <summary>
	''' Produces a DataTable filter expression, e.g. StoreName='Shop' AND StoreShipmentID='A1' AND
	''' ShipmentIsBackorder=False.
	''' </summary>
	Public Overrides Function ToString() As String
		Return String.Format("StoreName='{0}' AND StoreShipmentID='{1}' AND ShipmentIsBackorder={2}", Me.Storename, Me.StoreShipmentID, Me.ShipmentIsBackorder)
	End Function

End Class
