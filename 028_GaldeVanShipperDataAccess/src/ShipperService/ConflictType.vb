Option Strict Off
Option Explicit On

Imports System
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace ShipperService
    
    ''' <summary>
    ''' Values are exchanged by member name in the service's XML namespace. Renaming a member or
    ''' changing the namespace breaks deserialization.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://galdevan.net/ShipperService/2005-12-05")>  _
    Public Enum ConflictType
        
        None = 0
        
        Unknown = 1
        
        NoMatchingShipment = 2
        
        OrderCancelled = 3
        
        ShipmentStatusChanged = 4
        
        MissingShipmentInfo = 5
        
        ShipmentChanged = 6
    End Enum
End Namespace
