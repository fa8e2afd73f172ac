Imports System
''' <summary>
''' Values are powers of two so stages combine with Or, for example Pending Or Ready gives 3.
''' </summary>
<Flags()> _
Public Enum ShipmentStages As Integer
    ShipmentPending = 1
    ShipmentReady = 2
    ShipmentShipped = 4
    ''' <summary>
    ''' The stage the desktop asks the store's service to give the new shipments it sends back
    ''' (the default of the StageID column it sends, which the service takes): the store's Inbox.
    ''' </summary>
    Confirming = ShipmentPending
    ' The names the desktop and the data layer use for the same stages: the store's Inbox,
    ' a carrier's folder (ready to ship) and the Outbox.
    Inbox = ShipmentPending
    ReadyToShip = ShipmentReady
    Carrier = ShipmentReady
    Outbox = ShipmentShipped
    ShipmentOutbox = ShipmentShipped
End Enum
