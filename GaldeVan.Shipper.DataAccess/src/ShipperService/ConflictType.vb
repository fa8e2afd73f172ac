' Conflict kinds exchanged with the web service, serialized by member name under the service's XML
' namespace. Seven wire values 0 to 6 are followed by aliases that reuse those numbers.
Option Strict Off
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ShipperService
    
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://galdevan.net/ShipperService/2005-12-05")>  _
    Public Enum ConflictType
        
        ''' <summary>
        ''' Explicit numbers let the aliases below equate to them and keep Integer casts stable.
        ''' </summary>
        None = 0
        
        Unknown = 1
        
        NoMatchingShipment = 2
        
        OrderCancelled = 3
        
        ShipmentStatusChanged = 4
        
        MissingShipmentInfo = 5
        
        ShipmentChanged = 6

        ' The names the desktop uses for the same values. XmlIgnore keeps them off the wire,
        ' where each value goes by its name above.
        <System.Xml.Serialization.XmlIgnore()> NoConflict = None
        ''' <summary>
        ''' Both aliases here equal None, so either compares equal to 0.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> ConflictNoError = None
        <System.Xml.Serialization.XmlIgnore()> StoreConflict = Unknown
        <System.Xml.Serialization.XmlIgnore()> ShipFromFields = NoMatchingShipment
        <System.Xml.Serialization.XmlIgnore()> ShipmentRefundedInFull = OrderCancelled
        <System.Xml.Serialization.XmlIgnore()> NewShipment = ShipmentStatusChanged
        <System.Xml.Serialization.XmlIgnore()> MissingFields = MissingShipmentInfo
        <System.Xml.Serialization.XmlIgnore()> MissingOrChangedData = ShipmentChanged
        ''' <summary>
        ''' This and the alias above both equal 6, so a value cannot tell which was meant, and
        ''' ToString on 6 may return either name.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnore()> OtherStoreConflict = ShipmentChanged
    End Enum
End Namespace
